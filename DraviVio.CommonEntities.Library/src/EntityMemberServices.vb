Imports Microsoft.VisualBasic
Imports System

''' <summary>
''' Member Services Request Objects 
''' </summary>
<Serializable()>
Public Class EntityMemberServices

    ''' <summary>
    '''  Provisioning Response
    ''' </summary>
    <Serializable()>
    Public Class TheCommonResponse
        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults

    End Class

    ''' <summary>
    '''  Provisioning Request
    ''' </summary>
    <Serializable()>
    Public Class AuthenticateRequest
        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements DraviVio.CommonEntities.Library.IProviderParameters

        ''' <summary>
        ''' Because the class is marked Serializable, binary serialization writes these private
        ''' fields under their own names. Renaming m_AuthenticateLogin or m_AuthenticatePassword
        ''' therefore stops older serialized data from reading back, even if csrLogin keeps its
        ''' name.
        ''' </summary>
        Private m_AuthenticateLogin As String
        ''' <summary>
        ''' A property declared without an access modifier in a class is Public, so csrLogin is
        ''' part of the request contract just like the properties marked Public.
        ''' </summary>
        Property csrLogin() As String
            Get
                ' The getter hands back m_AuthenticateLogin untouched, so an unset login reads as
                ' Nothing. VB's = operator treats a Nothing string as equal to "", so csrLogin =
                ' "" is True for an unset login, while csrLogin.Length throws
                ' NullReferenceException.
                Return m_AuthenticateLogin
            End Get
            Set(ByVal value As String)
                ' The setter stores the caller's string as is, with no trimming or case folding. "
                ' abc " and "ABC" are therefore kept as two distinct logins, and later comparisons
                ' depend on exactly what the caller passed.
                m_AuthenticateLogin = value
            End Set
        End Property

        ''' <summary>
        ''' Login and password are set through separate properties, and nothing here requires both.
        ''' A request with csrLogin set and csrPassword left as Nothing is still a complete object
        ''' as far as this class is concerned.
        ''' </summary>
        Private m_AuthenticatePassword As String
        ''' <summary>
        ''' csrPassword reads and writes m_AuthenticatePassword and nothing else, so it has no link
        ''' to the Password property declared further down in this class.
        ''' </summary>
        Property csrPassword() As String
            Get
                ' Returns Nothing until a value is assigned. Callers that pass this on must decide
                ' for themselves whether Nothing and "" mean the same thing, since the getter does
                ' not turn one into the other.
                Return m_AuthenticatePassword
            End Get
            Set(ByVal value As String)
                ' Assigning Nothing here clears a previously stored password, because the setter
                ' copies whatever reference it receives without testing it.
                m_AuthenticatePassword = value
            End Set
        End Property

        'Getters/Setters for Unused
        Private m_Login As String
        ''' <summary>
        ''' Login writes m_Login, a different field from m_AuthenticateLogin. Setting Login leaves
        ''' csrLogin at its old value, and setting csrLogin leaves Login alone.
        ''' </summary>
        Property Login() As String
            Get
                Return m_Login
            End Get
            Set(ByVal value As String)
                m_Login = value
            End Set
        End Property

        Private m_Password As String
        ''' <summary>
        ''' Password uses m_Password, not m_AuthenticatePassword. Code that fills Password and then
        ''' reads csrPassword gets Nothing unless csrPassword was set as well.
        ''' </summary>
        Property Password() As String
            Get
                Return m_Password
            End Get
            Set(ByVal value As String)
                m_Password = value
            End Set
        End Property


    End Class

    ''' <summary>
    '''  Provisioning Response
    ''' </summary>
    <Serializable()>
    Public Class AuthenticateResponse
        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults

        ''' <summary>
        ''' AccountID defaults to Nothing, so a response that was never filled reads Nothing
        ''' rather than an empty string.
        ''' </summary>
        Private m_AccountIDField As String
        ''' <summary>
        ''' AccountID is the one property this response adds on top of ProviderResults, so whatever
        ''' result state the base class keeps travels alongside it unchanged.
        ''' </summary>
        Public Property AccountID() As String
            Get
                ' Returns the stored ID as the filler supplied it. Because it is a String, an ID
                ' such as "007" keeps its leading zeros rather than collapsing to 7.
                Return m_AccountIDField
            End Get
            Set(ByVal value As String)
                ' A second assignment simply replaces the first; no earlier value is kept.
                m_AccountIDField = value
            End Set
        End Property

    End Class

    ''' <summary>
    '''  Provisioning Request
    ''' </summary>
    <Serializable()>
    Public Class AuthenticateMsExRequest
        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements DraviVio.CommonEntities.Library.IProviderParameters

        ''' <summary>
        ''' AuthenticateMsExRequest repeats AuthenticateRequest member for member, down to the field
        ''' names. Binary serialization also records the type name, so a stream written from
        ''' AuthenticateRequest does not come back as this class even though the fields line up.
        ''' </summary>
        Private m_AuthenticateLogin As String
        ''' <summary>
        ''' csrLogin here is independent of the csrLogin on AuthenticateRequest. Filling one request
        ''' does not fill the other, so code that builds both must set this property separately.
        ''' </summary>
        Property csrLogin() As String
            Get
                ' Returns Nothing when no login was assigned, which is the default for an
                ' uninitialised String field.
                Return m_AuthenticateLogin
            End Get
            Set(ByVal value As String)
                ' No check on length or content is made, so an empty string is stored and read
                ' back as "" rather than being turned into Nothing.
                m_AuthenticateLogin = value
            End Set
        End Property

        ''' <summary>
        ''' The password field sits beside the login field with no pairing rule, so a request may
        ''' carry a password while csrLogin is still Nothing.
        ''' </summary>
        Private m_AuthenticatePassword As String
        ''' <summary>
        ''' csrPassword has no access modifier and is therefore Public, so it belongs to whatever
        ''' contract a serializer builds from this type's public properties.
        ''' </summary>
        Property csrPassword() As String
            Get
                Return m_AuthenticatePassword
            End Get
            Set(ByVal value As String)
                m_AuthenticatePassword = value
            End Set
        End Property

        'Getters/Setters for Unused
        Private m_Login As String
        ''' <summary>
        ''' Login stores into m_Login, distinct from m_AuthenticateLogin, so csrLogin and Login can
        ''' hold two different values on the same request at once.
        ''' </summary>
        Property Login() As String
            Get
                Return m_Login
            End Get
            Set(ByVal value As String)
                m_Login = value
            End Set
        End Property

        Private m_Password As String
        ''' <summary>
        ''' Password writes m_Password. Reading csrPassword afterwards still returns whatever
        ''' m_AuthenticatePassword holds, which is Nothing if only Password was set.
        ''' </summary>
        Property Password() As String
            Get
                Return m_Password
            End Get
            Set(ByVal value As String)
                m_Password = value
            End Set
        End Property


    End Class

    ''' <summary>
    ''' AuthenticateMsExResponse
    ''' </summary>
    <Serializable()>
    Public Class AuthenticateMsExResponse
        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults

        ''' <summary>
        ''' Every field here is private and reached only through its property. Under binary
        ''' serialization the field names, not the property names, are what get written.
        ''' </summary>
        Private m_accountNumberField As String
        ''' <summary>
        ''' The string fields from here down hold values exactly as the filler supplied them. No
        ''' property in this class formats, validates or derives one value from another.
        ''' </summary>
        Private m_accountTypeField As String
        Private m_address1Field As String
        Private m_address2Field As String
        ''' <summary>
        ''' city, StateInitials and zipCode are separate strings, so nothing here checks that they
        ''' describe the same place.
        ''' </summary>
        Private m_cityField As String
        Private m_companyField As String
        ''' <summary>
        ''' contactEmail is stored with no format check; a value such as "not-an-email" is accepted
        ''' and read back unchanged.
        ''' </summary>
        Private m_contactEmailField As String
        Private m_firstNameField As String
        Private m_lastNameField As String
        ''' <summary>
        ''' phoneNumber is a String, so punctuation and leading zeros survive. "(555) 010-0199" is
        ''' read back exactly as it was set.
        ''' </summary>
        Private m_phoneNumberField As String
        ''' <summary>
        ''' secretCode and secretHint are held as ordinary strings alongside the account details and
        ''' are written out with the other fields whenever this response is serialized.
        ''' </summary>
        Private m_secretCodeField As String
        Private m_secretHintField As String
        Private m_stateField As String
        ''' <summary>
        ''' Keeping zipCode as a String preserves "02134" intact; held as an Integer it would become
        ''' 2134 and lose the leading zero.
        ''' </summary>
        Private m_zipCodeField As String
        ''' <summary>
        ''' accountStatus is an Integer that defaults to 0. An unfilled response and a real
        ''' status of 0 look the same to callers.
        ''' </summary>
        Private m_accountStatusField As Integer
        ''' <summary>
        ''' billingType is free text; this class does not limit it to a fixed list of values.
        ''' </summary>
        Private m_billingTypeField As String
        ''' <summary>
        ''' hasEmail, hasSecurity and hasWebspace default to False, which cannot be told apart
        ''' from a real False. Nothing here derives them from packageArray.
        ''' </summary>
        Private m_hasEmailField As Boolean
        ''' <summary>
        ''' hasSecurity is independent of the security key data held elsewhere in this file, so
        ''' setting it True does not require any keys to exist.
        ''' </summary>
        Private m_hasSecurityField As Boolean
        ''' <summary>
        ''' hasWebspace is independent of packageArray. True with an empty array, or False with
        ''' webspace packages listed, can both be stored.
        ''' </summary>
        Private m_hasWebspaceField As Boolean
        ''' <summary>
        ''' packageArray is Nothing until assigned, and For Each over Nothing throws
        ''' NullReferenceException, so callers check it first.
        ''' </summary>
        Private m_packageArrayField As PackageDetailInfo()
        ''' <summary>
        ''' The two totals are stored separately from packageArray and are never counted from it
        ''' here. A response with three entries in packageArray reports whatever totals the
        ''' filler assigned, 0 and 0 if none were set.
        ''' </summary>
        Private m_totalActivePackageField As Integer
        ''' <summary>
        ''' totalPendingPackage is not counted from the pendingStatus flags on the PackageDetailInfo
        ''' entries. With two entries marked pending it still reads 0 until someone assigns it.
        ''' </summary>
        Private m_totalPendingPackageField As Integer

        'Additional Variables 
        Private m_blnStateField As Boolean
        Private m_StatusTextField As String
        Private m_AccountIDField As String

        ''' <summary>
        ''' accountNumber returns the raw string, so "0012345" and "12345" are different account
        ''' numbers to code that compares them.
        ''' </summary>
        Public Property accountNumber() As String
            Get
                Return Me.m_accountNumberField
            End Get
            Set(ByVal value As String)
                Me.m_accountNumberField = value
            End Set
        End Property

        ''' <summary>
        ''' accountType is stored as text, with no list of allowed values defined in this class.
        ''' </summary>
        Public Property accountType() As String
            Get
                Return Me.m_accountTypeField
            End Get
            Set(ByVal value As String)
                Me.m_accountTypeField = value
            End Set
        End Property

        ''' <summary>
        ''' address1 and address2 are independent, so address2 may be set while address1 is still
        ''' Nothing.
        ''' </summary>
        Public Property address1() As String
            Get
                Return Me.m_address1Field
            End Get
            Set(ByVal value As String)
                Me.m_address1Field = value
            End Set
        End Property

        Public Property address2() As String
            Get
                Return Me.m_address2Field
            End Get
            Set(ByVal value As String)
                Me.m_address2Field = value
            End Set
        End Property

        ''' <summary>
        ''' city is stored exactly as given, case included, so "springfield" and "Springfield" are
        ''' distinct values under an ordinary string comparison.
        ''' </summary>
        Public Property city() As String
            Get
                Return Me.m_cityField
            End Get
            Set(ByVal value As String)
                Me.m_cityField = value
            End Set
        End Property

        ''' <summary>
        ''' company stays Nothing on a response whose filler did not set it, which readers must
        ''' allow for before calling string methods on it.
        ''' </summary>
        Public Property company() As String
            Get
                Return Me.m_companyField
            End Get
            Set(ByVal value As String)
                Me.m_companyField = value
            End Set
        End Property

        ''' <summary>
        ''' contactEmail is read back verbatim with no lower-casing, so comparing it with another
        ''' address is case-sensitive unless the caller folds case first.
        ''' </summary>
        Public Property contactEmail() As String
            Get
                Return Me.m_contactEmailField
            End Get
            Set(ByVal value As String)
                Me.m_contactEmailField = value
            End Set
        End Property

        ''' <summary>
        ''' firstName and lastName are separate slots; nothing here builds a full name from them or
        ''' requires both.
        ''' </summary>
        Public Property firstName() As String
            Get
                Return Me.m_firstNameField
            End Get
            Set(ByVal value As String)
                Me.m_firstNameField = value
            End Set
        End Property

        Public Property lastName() As String
            Get
                Return Me.m_lastNameField
            End Get
            Set(ByVal value As String)
                Me.m_lastNameField = value
            End Set
        End Property

        ''' <summary>
        ''' The getter returns the exact string the setter stored, with no normalising of digits or
        ''' separators.
        ''' </summary>
        Public Property phoneNumber() As String
            Get
                Return Me.m_phoneNumberField
            End Get
            Set(ByVal value As String)
                Me.m_phoneNumberField = value
            End Set
        End Property

        Public Property secretCode() As String
            Get
                Return Me.m_secretCodeField
            End Get
            Set(ByVal value As String)
                Me.m_secretCodeField = value
            End Set
        End Property

        ''' <summary>
        ''' secretHint is independent of secretCode, so either may be Nothing while the other is
        ''' set.
        ''' </summary>
        Public Property secretHint() As String
            Get
                Return Me.m_secretHintField
            End Get
            Set(ByVal value As String)
                Me.m_secretHintField = value
            End Set
        End Property

        ''' <summary>
        ''' StateInitials reads m_stateField. A serializer that writes fields names this value
        ''' m_stateField, while one that writes properties names it StateInitials.
        ''' </summary>
        Public Property StateInitials() As String
            Get
                ' No length rule applies here, so both "TX" and "Texas" are stored and returned as
                ' given.
                Return Me.m_stateField
            End Get
            Set(ByVal value As String)
                Me.m_stateField = value
            End Set
        End Property

        Public Property zipCode() As String
            Get
                ' zipCode comes back as one string; a value such as "12345-6789" is not split into
                ' parts.
                Return Me.m_zipCodeField
            End Get
            Set(ByVal value As String)
                Me.m_zipCodeField = value
            End Set
        End Property

        Public Property accountStatus() As Integer
            Get
                ' Returns 0 until a status is assigned. No named values are defined in this class,
                ' so callers interpret the Integer themselves.
                Return Me.m_accountStatusField
            End Get
            Set(ByVal value As Integer)
                ' The setter accepts any Integer, including a negative such as -1, without range
                ' checks.
                Me.m_accountStatusField = value
            End Set
        End Property

        Public Property billingType() As String
            Get
                Return Me.m_billingTypeField
            End Get
            Set(ByVal value As String)
                Me.m_billingTypeField = value
            End Set
        End Property

        Public Property hasEmail() As Boolean
            Get
                ' Returns False until set, whether or not the account has email.
                Return Me.m_hasEmailField
            End Get
            Set(ByVal value As Boolean)
                ' Stores the flag as given; packageArray is left untouched.
                Me.m_hasEmailField = value
            End Set
        End Property

        Public Property hasSecurity() As Boolean
            Get
                Return Me.m_hasSecurityField
            End Get
            Set(ByVal value As Boolean)
                Me.m_hasSecurityField = value
            End Set
        End Property

        Public Property hasWebspace() As Boolean
            Get
                Return Me.m_hasWebspaceField
            End Get
            Set(ByVal value As Boolean)
                Me.m_hasWebspaceField = value
            End Set
        End Property

        ''' <summary>
        ''' The getter hands back the stored array itself, not a copy. Changing an element
        ''' through it changes this response.
        ''' </summary>
        Public Property packageArray() As PackageDetailInfo()
            Get
                ' An empty array and Nothing behave differently here: For Each over a zero-length
                ' packageArray simply runs no iterations, while Nothing throws, so fillers that
                ' mean "no packages" avoid the exception by assigning an empty array.
                Return Me.m_packageArrayField
            End Get
            Set(ByVal value As PackageDetailInfo())
                ' The setter keeps the caller's array reference, so later changes the caller makes
                ' to that same array show through packageArray.
                Me.m_packageArrayField = value
            End Set
        End Property

        Public Property totalActivePackage() As Integer
            Get
                ' Returns the stored count as is. With three active entries in packageArray and
                ' this total set to 5, the getter still returns 5.
                Return Me.m_totalActivePackageField
            End Get
            Set(ByVal value As Integer)
                ' Any Integer is accepted, negatives included; nothing clamps the value to the
                ' length of packageArray.
                Me.m_totalActivePackageField = value
            End Set
        End Property

        Public Property totalPendingPackage() As Integer
            Get
                Return Me.m_totalPendingPackageField
            End Get
            Set(ByVal value As Integer)
                ' Stores the pending total as given, independent of totalActivePackage, so the two
                ' may add up to more or less than the number of packages listed.
                Me.m_totalPendingPackageField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Nested classes do not pick up Serializable from EntityMemberServices, so this one needs
    ''' its own attribute. AuthenticateMsExResponse holds an array of it, and binary
    ''' serialization of that response fails on any member type that lacks the attribute.
    ''' </summary>
    <Serializable()>
    Public Class PackageDetailInfo

        ''' <summary>
        ''' description is free text stored as given and read back unchanged.
        ''' </summary>
        Private m_descriptionField As String


        ''' <summary>
        ''' emailsAllowed and securityKeysAllowed default to 0 and are plain stored counts.
        ''' Nothing here checks them against what the package holds.
        ''' </summary>
        Private m_emailsAllowedField As Integer

        ''' <summary>
        ''' pendingStatus defaults to False, so an entry built without setting it reads as not
        ''' pending.
        ''' </summary>
        Private m_pendingStatusField As Boolean

        ''' <summary>
        ''' provisioningId is a String, so IDs compare as text: "01" and "1" are different values.
        ''' </summary>
        Private m_provisioningIdField As String

        ''' <summary>
        ''' securityKeysAllowed accepts any Integer, so -1 is stored as given, and 0 is both the
        ''' default and a value a filler can set on purpose.
        ''' </summary>
        Private m_securityKeysAllowedField As Integer

        ''' <summary>
        ''' type is free text on this class rather than an enumeration, so the valid values are
        ''' whatever the filling code writes.
        ''' </summary>
        Private m_typeField As String

        Public Property description() As String
            Get
                Return Me.m_descriptionField
            End Get
            Set(ByVal value As String)
                Me.m_descriptionField = value
            End Set
        End Property

        ''' <summary>
        ''' Setting emailsAllowed to 3 records 3 even if the package holds no mailboxes at all.
        ''' </summary>
        Public Property emailsAllowed() As Integer
            Get
                Return Me.m_emailsAllowedField
            End Get
            Set(ByVal value As Integer)
                Me.m_emailsAllowedField = value
            End Set
        End Property

        ''' <summary>
        ''' Returns False for an entry whose flag was never set, the same as for one explicitly
        ''' marked not pending.
        ''' </summary>
        Public Property pendingStatus() As Boolean
            Get
                Return Me.m_pendingStatusField
            End Get
            Set(ByVal value As Boolean)
                Me.m_pendingStatusField = value
            End Set
        End Property

        ''' <summary>
        ''' provisioningId is spelled with "ing" here and in PackageInfo and EmailInfo, while
        ''' several requests use provisionId. Code that copies between them has to name both
        ''' properties explicitly.
        ''' </summary>
        Public Property provisioningId() As String
            Get
                Return Me.m_provisioningIdField
            End Get
            Set(ByVal value As String)
                Me.m_provisioningIdField = value
            End Set
        End Property

        Public Property securityKeysAllowed() As Integer
            Get
                Return Me.m_securityKeysAllowedField
            End Get
            Set(ByVal value As Integer)
                Me.m_securityKeysAllowedField = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the stored type text, or Nothing if the filler left it unset.
        ''' </summary>
        Public Property type() As String
            Get
                Return Me.m_typeField
            End Get
            Set(ByVal value As String)
                Me.m_typeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' CreateMemberServiceRequest
    ''' </summary>
    <Serializable()>
    Public Class CreateMemberServiceRequest
        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements DraviVio.CommonEntities.Library.IProviderParameters

        ''' <summary>
        ''' Every field is Nothing until set, and the setters store any value, including an
        ''' empty string, without checks.
        ''' </summary>
        Private m_accountNumberField As String
        ''' <summary>
        ''' csrlogin and csrpassword are separate from userName and password. The request carries
        ''' two credential pairs, and filling one pair leaves the other Nothing.
        ''' </summary>
        Private m_csrloginField As String
        Private m_csrpasswordField As String
        ''' <summary>
        ''' newUserName is stored apart from userName, so a request can hold the current name and a
        ''' proposed one at the same time.
        ''' </summary>
        Private m_newUserNameField As String
        Private m_passwordField As String
        ''' <summary>
        ''' preferedEmailId is stored as text with no address-format check.
        ''' </summary>
        Private m_preferedEmailIdField As String
        ''' <summary>
        ''' securityAnswer is independent of securityQuestion, so an answer can be set without a
        ''' question and the other way round.
        ''' </summary>
        Private m_securityAnswerField As String
        Private m_securityQuestionField As String
        Private m_userNameField As String
        ''' <summary>
        ''' zipCode and phone are the two fields this request has beyond the nine that
        ''' ChangeMSLoginRequest declares.
        ''' </summary>
        Private m_zipCodeField As String
        ''' <summary>
        ''' phone is a String, so formatting characters and leading zeros are kept as supplied.
        ''' </summary>
        Private m_phoneField As String

        Public Property accountNumber() As String
            Get
                Return Me.m_accountNumberField
            End Get
            Set(ByVal value As String)
                Me.m_accountNumberField = value
            End Set
        End Property

        ''' <summary>
        ''' VB ignores case in names, so VB callers see csrlogin here and csrLogin in other
        ''' requests as the same spelling. A serializer that writes property names uses the
        ''' exact declared spelling, so the element names differ between these classes.
        ''' </summary>
        Public Property csrlogin() As String
            Get
                Return Me.m_csrloginField
            End Get
            Set(ByVal value As String)
                Me.m_csrloginField = value
            End Set
        End Property

        ''' <summary>
        ''' csrpassword writes m_csrpasswordField, which has no connection to m_passwordField behind
        ''' the password property.
        ''' </summary>
        Public Property csrpassword() As String
            Get
                Return Me.m_csrpasswordField
            End Get
            Set(ByVal value As String)
                Me.m_csrpasswordField = value
            End Set
        End Property

        ''' <summary>
        ''' Returns Nothing until set; no rule makes it differ from userName, so identical strings
        ''' are accepted.
        ''' </summary>
        Public Property newUserName() As String
            Get
                Return Me.m_newUserNameField
            End Get
            Set(ByVal value As String)
                Me.m_newUserNameField = value
            End Set
        End Property

        ''' <summary>
        ''' password reads m_passwordField only; it does not fall back to csrpassword when unset.
        ''' </summary>
        Public Property password() As String
            Get
                Return Me.m_passwordField
            End Get
            Set(ByVal value As String)
                Me.m_passwordField = value
            End Set
        End Property

        ''' <summary>
        ''' preferedEmailId comes back exactly as stored, without trimming or case changes.
        ''' </summary>
        Public Property preferedEmailId() As String
            Get
                Return Me.m_preferedEmailIdField
            End Get
            Set(ByVal value As String)
                Me.m_preferedEmailIdField = value
            End Set
        End Property

        Public Property securityAnswer() As String
            Get
                Return Me.m_securityAnswerField
            End Get
            Set(ByVal value As String)
                Me.m_securityAnswerField = value
            End Set
        End Property

        ''' <summary>
        ''' securityQuestion and securityAnswer are read back independently, so a consumer must
        ''' check both before treating the pair as complete.
        ''' </summary>
        Public Property securityQuestion() As String
            Get
                Return Me.m_securityQuestionField
            End Get
            Set(ByVal value As String)
                Me.m_securityQuestionField = value
            End Set
        End Property

        ''' <summary>
        ''' userName returns the current name slot, separate from newUserName.
        ''' </summary>
        Public Property userName() As String
            Get
                Return Me.m_userNameField
            End Get
            Set(ByVal value As String)
                Me.m_userNameField = value
            End Set
        End Property

        ''' <summary>
        ''' phone returns the stored text verbatim, or Nothing if unset.
        ''' </summary>
        Public Property phone() As String
            Get
                Return Me.m_phoneField
            End Get
            Set(ByVal value As String)
                Me.m_phoneField = value
            End Set
        End Property

        ''' <summary>
        ''' zipCode stays a String here too, so "02134" keeps its leading zero.
        ''' </summary>
        Public Property zipCode() As String
            Get
                Return Me.m_zipCodeField
            End Get
            Set(ByVal value As String)
                Me.m_zipCodeField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' CreateMemberServiceResponse
    ''' </summary>
    <Serializable()>
    Public Class CreateMemberServiceResponse
        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults
    End Class

    ''' <summary>
    ''' CreateWebspaceRequest
    ''' </summary>
    <Serializable()>
    Public Class CreateWebspaceRequest
        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements DraviVio.CommonEntities.Library.IProviderParameters

        ''' <summary>
        ''' login and password are stored in m_loginField and m_passwordField.
        ''' RemoveWebspaceRequest uses the same field names under the properties CSRlogin and
        ''' CSRpassword, so the binary forms of the two classes share names that their property
        ''' forms do not.
        ''' </summary>
        Private m_accountIdField As String

        Private m_loginField As String

        Private m_passwordField As String

        ''' <summary>
        ''' provisionId differs from the provisioningId name used by PackageInfo and EmailInfo, so a
        ''' value read from a package must be copied across by hand.
        ''' </summary>
        Private m_provisionIdField As String

        ''' <summary>
        ''' webspaceLogin and webspacePassword are a second credential pair, separate from login and
        ''' password.
        ''' </summary>
        Private m_webspaceLoginField As String

        Private m_webspacePasswordField As String

        ''' <summary>
        ''' accountId here and AccountID on AuthenticateResponse are the same name to VB, but a
        ''' serializer that writes property names keeps each class's own casing.
        ''' </summary>
        Public Property accountId() As String
            Get
                Return Me.m_accountIdField
            End Get
            Set(ByVal value As String)
                Me.m_accountIdField = value
            End Set
        End Property

        ''' <summary>
        ''' login has no csr prefix, unlike csrlogin on other requests, so code copying credentials
        ''' between request types must map each name explicitly.
        ''' </summary>
        Public Property login() As String
            Get
                Return Me.m_loginField
            End Get
            Set(ByVal value As String)
                Me.m_loginField = value
            End Set
        End Property

        ''' <summary>
        ''' password returns m_passwordField, which is unrelated to webspacePassword.
        ''' </summary>
        Public Property password() As String
            Get
                Return Me.m_passwordField
            End Get
            Set(ByVal value As String)
                Me.m_passwordField = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the stored provisionId text, or Nothing until it is set.
        ''' </summary>
        Public Property provisionId() As String
            Get
                Return Me.m_provisionIdField
            End Get
            Set(ByVal value As String)
                Me.m_provisionIdField = value
            End Set
        End Property

        ''' <summary>
        ''' webspaceLogin returns Nothing until set, regardless of whether login has a value.
        ''' </summary>
        Public Property webspaceLogin() As String
            Get
                Return Me.m_webspaceLoginField
            End Get
            Set(ByVal value As String)
                Me.m_webspaceLoginField = value
            End Set
        End Property

        ''' <summary>
        ''' webspacePassword is stored separately from password; setting one leaves the other
        ''' unchanged.
        ''' </summary>
        Public Property webspacePassword() As String
            Get
                Return Me.m_webspacePasswordField
            End Get
            Set(ByVal value As String)
                Me.m_webspacePasswordField = value
            End Set
        End Property

    End Class


    ''' <summary>
    ''' CreateWebspaceResponse
    ''' </summary>
    <Serializable()>
    Public Class CreateWebspaceResponse
        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults

    End Class

    ''' <summary>
    ''' RemoveWebspaceRequest
    ''' </summary>
    <Serializable()>
    Public Class RemoveWebspaceRequest
        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements DraviVio.CommonEntities.Library.IProviderParameters

        ''' <summary>
        ''' This class has the same field names as CreateWebspaceRequest, but its credential
        ''' properties are CSRlogin and CSRpassword instead of login and password.
        ''' </summary>
        Private m_accountIdField As String

        Private m_loginField As String

        Private m_passwordField As String

        ''' <summary>
        ''' provisionId uses the same field name as in CreateWebspaceRequest, but the two are
        ''' separate types and share no data.
        ''' </summary>
        Private m_provisionIdField As String

        Private m_webspaceLoginField As String

        Private m_webspacePasswordField As String

        ''' <summary>
        ''' accountId returns the stored ID exactly as assigned.
        ''' </summary>
        Public Property accountId() As String
            Get
                Return Me.m_accountIdField
            End Get
            Set(ByVal value As String)
                Me.m_accountIdField = value
            End Set
        End Property

        ''' <summary>
        ''' CSRlogin reads m_loginField. The property and field names differ, so keep the
        ''' serialized form in mind before renaming either.
        ''' </summary>
        Public Property CSRlogin() As String
            Get
                Return Me.m_loginField
            End Get
            Set(ByVal value As String)
                ' Setting CSRlogin writes m_loginField. There is no separate property named login
                ' on this class, so this is the single way to fill that field.
                Me.m_loginField = value
            End Set
        End Property

        ''' <summary>
        ''' CSRpassword mirrors CSRlogin and is backed by m_passwordField.
        ''' </summary>
        Public Property CSRpassword() As String
            Get
                Return Me.m_passwordField
            End Get
            Set(ByVal value As String)
                Me.m_passwordField = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the provisionId for the webspace being removed, stored as text.
        ''' </summary>
        Public Property provisionId() As String
            Get
                Return Me.m_provisionIdField
            End Get
            Set(ByVal value As String)
                Me.m_provisionIdField = value
            End Set
        End Property

        ''' <summary>
        ''' webspaceLogin is kept apart from CSRlogin, so the two can differ on one request.
        ''' </summary>
        Public Property webspaceLogin() As String
            Get
                Return Me.m_webspaceLoginField
            End Get
            Set(ByVal value As String)
                Me.m_webspaceLoginField = value
            End Set
        End Property

        ''' <summary>
        ''' webspacePassword is stored as given, separate from CSRpassword.
        ''' </summary>
        Public Property webspacePassword() As String
            Get
                Return Me.m_webspacePasswordField
            End Get
            Set(ByVal value As String)
                Me.m_webspacePasswordField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' RemoveWebspaceResponse
    ''' </summary>
    <Serializable()>
    Public Class RemoveWebspaceResponse
        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults

    End Class

    ''' <summary>
    ''' ChangeMSLoginRequest
    ''' </summary>
    <Serializable()>
    Public Class ChangeMSLoginRequest
        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements DraviVio.CommonEntities.Library.IProviderParameters

        ''' <summary>
        ''' ChangeMSPasswordRequest, ChangeMSSecurityQARequest, ChangeMAContactEmailRequest and
        ''' RemoveEmailAccountRequest declare the same nine fields. Each is a separate type, so
        ''' a change made to one does not reach the others.
        ''' </summary>
        Private m_accountNumberField As String

        ''' <summary>
        ''' csrlogin and csrpassword are backed here by m_csrloginField and m_csrpasswordField,
        ''' unlike the ChangeEmail requests, which store them in m_loginField and m_passwordField.
        ''' </summary>
        Private m_csrloginField As String

        Private m_csrpasswordField As String

        ''' <summary>
        ''' newUserName sits beside userName, so one request can carry the existing name and its
        ''' replacement.
        ''' </summary>
        Private m_newUserNameField As String

        ''' <summary>
        ''' m_passwordField backs password and is distinct from m_csrpasswordField behind
        ''' csrpassword.
        ''' </summary>
        Private m_passwordField As String

        Private m_preferedEmailIdField As String

        Private m_securityAnswerField As String

        Private m_securityQuestionField As String

        Private m_userNameField As String

        ''' <summary>
        ''' accountNumber returns the stored text; leading zeros survive because it is a String.
        ''' </summary>
        Public Property accountNumber() As String
            Get
                Return Me.m_accountNumberField
            End Get
            Set(ByVal value As String)
                Me.m_accountNumberField = value
            End Set
        End Property

        ''' <summary>
        ''' csrlogin returns Nothing until set, independent of userName.
        ''' </summary>
        Public Property csrlogin() As String
            Get
                Return Me.m_csrloginField
            End Get
            Set(ByVal value As String)
                Me.m_csrloginField = value
            End Set
        End Property

        Public Property csrpassword() As String
            Get
                Return Me.m_csrpasswordField
            End Get
            Set(ByVal value As String)
                Me.m_csrpasswordField = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the requested new name. Nothing here compares it with userName, so setting both
        ''' to the same string is accepted.
        ''' </summary>
        Public Property newUserName() As String
            Get
                Return Me.m_newUserNameField
            End Get
            Set(ByVal value As String)
                Me.m_newUserNameField = value
            End Set
        End Property

        ''' <summary>
        ''' password returns m_passwordField only; csrpassword is a different slot.
        ''' </summary>
        Public Property password() As String
            Get
                Return Me.m_passwordField
            End Get
            Set(ByVal value As String)
                Me.m_passwordField = value
            End Set
        End Property

        ''' <summary>
        ''' preferedEmailId is carried even on a login change, stored and returned as given.
        ''' </summary>
        Public Property preferedEmailId() As String
            Get
                Return Me.m_preferedEmailIdField
            End Get
            Set(ByVal value As String)
                Me.m_preferedEmailIdField = value
            End Set
        End Property

        ''' <summary>
        ''' securityAnswer is stored as given, with no case folding or trimming.
        ''' </summary>
        Public Property securityAnswer() As String
            Get
                Return Me.m_securityAnswerField
            End Get
            Set(ByVal value As String)
                Me.m_securityAnswerField = value
            End Set
        End Property

        Public Property securityQuestion() As String
            Get
                Return Me.m_securityQuestionField
            End Get
            Set(ByVal value As String)
                Me.m_securityQuestionField = value
            End Set
        End Property

        ''' <summary>
        ''' userName returns the current name slot, or Nothing if unset.
        ''' </summary>
        Public Property userName() As String
            Get
                Return Me.m_userNameField
            End Get
            Set(ByVal value As String)
                Me.m_userNameField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' ChangeMSLoginResponse
    ''' </summary>
    <Serializable()>
    Public Class ChangeMSLoginResponse
        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults

    End Class

    ''' <summary>
    ''' ChangeMSPasswordRequest
    ''' </summary>
    <Serializable()>
    Public Class ChangeMSPasswordRequest
        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements DraviVio.CommonEntities.Library.IProviderParameters

        ''' <summary>
        ''' The field set matches ChangeMSLoginRequest. This is a separate type, so each copy is
        ''' edited on its own.
        ''' </summary>
        Private m_accountNumberField As String

        ''' <summary>
        ''' This request reuses the nine-field layout of ChangeMSLoginRequest, so a caller can fill
        ''' it the same way, but the types are distinct for serialization.
        ''' </summary>
        Private m_csrloginField As String

        Private m_csrpasswordField As String

        Private m_newUserNameField As String

        ''' <summary>
        ''' password and csrpassword are separate fields, so a request can carry both an account
        ''' password and a CSR password.
        ''' </summary>
        Private m_passwordField As String

        Private m_preferedEmailIdField As String

        Private m_securityAnswerField As String

        Private m_securityQuestionField As String

        Private m_userNameField As String

        Public Property accountNumber() As String
            Get
                Return Me.m_accountNumberField
            End Get
            Set(ByVal value As String)
                Me.m_accountNumberField = value
            End Set
        End Property

        ''' <summary>
        ''' csrlogin returns m_csrloginField, Nothing until set.
        ''' </summary>
        Public Property csrlogin() As String
            Get
                Return Me.m_csrloginField
            End Get
            Set(ByVal value As String)
                Me.m_csrloginField = value
            End Set
        End Property

        Public Property csrpassword() As String
            Get
                Return Me.m_csrpasswordField
            End Get
            Set(ByVal value As String)
                Me.m_csrpasswordField = value
            End Set
        End Property

        Public Property newUserName() As String
            Get
                Return Me.m_newUserNameField
            End Get
            Set(ByVal value As String)
                Me.m_newUserNameField = value
            End Set
        End Property

        ''' <summary>
        ''' password returns whatever the caller assigned, with no length or content rule applied
        ''' here.
        ''' </summary>
        Public Property password() As String
            Get
                Return Me.m_passwordField
            End Get
            Set(ByVal value As String)
                Me.m_passwordField = value
            End Set
        End Property

        ''' <summary>
        ''' preferedEmailId is returned verbatim.
        ''' </summary>
        Public Property preferedEmailId() As String
            Get
                Return Me.m_preferedEmailIdField
            End Get
            Set(ByVal value As String)
                Me.m_preferedEmailIdField = value
            End Set
        End Property

        Public Property securityAnswer() As String
            Get
                Return Me.m_securityAnswerField
            End Get
            Set(ByVal value As String)
                Me.m_securityAnswerField = value
            End Set
        End Property

        Public Property securityQuestion() As String
            Get
                Return Me.m_securityQuestionField
            End Get
            Set(ByVal value As String)
                Me.m_securityQuestionField = value
            End Set
        End Property

        ''' <summary>
        ''' userName identifies the account by name; it is not derived from accountNumber.
        ''' </summary>
        Public Property userName() As String
            Get
                Return Me.m_userNameField
            End Get
            Set(ByVal value As String)
                Me.m_userNameField = value
            End Set
        End Property


    End Class

    ''' <summary>
    ''' ChangeMSPasswordResponse
    ''' </summary>
    <Serializable()>
    Public Class ChangeMSPasswordResponse
        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults

    End Class

    ''' <summary>
    ''' ChangeMSSecurityQARequest
    ''' </summary>
    <Serializable()>
    Public Class ChangeMSSecurityQARequest
        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements DraviVio.CommonEntities.Library.IProviderParameters

        ''' <summary>
        ''' The field set matches ChangeMSLoginRequest. This is a separate type, so each copy is
        ''' edited on its own.
        ''' </summary>
        Private m_accountNumberField As String

        ''' <summary>
        ''' csrlogin on this class is backed by m_csrloginField, matching ChangeMSLoginRequest
        ''' rather than the ChangeEmail requests.
        ''' </summary>
        Private m_csrloginField As String

        Private m_csrpasswordField As String

        Private m_newUserNameField As String

        Private m_passwordField As String

        Private m_preferedEmailIdField As String

        ''' <summary>
        ''' securityAnswer and securityQuestion are the fields this request is named for, yet
        ''' nothing here requires either to be set.
        ''' </summary>
        Private m_securityAnswerField As String

        Private m_securityQuestionField As String

        Private m_userNameField As String

        Public Property accountNumber() As String
            Get
                Return Me.m_accountNumberField
            End Get
            Set(ByVal value As String)
                Me.m_accountNumberField = value
            End Set
        End Property

        ''' <summary>
        ''' csrlogin is returned exactly as stored.
        ''' </summary>
        Public Property csrlogin() As String
            Get
                Return Me.m_csrloginField
            End Get
            Set(ByVal value As String)
                Me.m_csrloginField = value
            End Set
        End Property

        Public Property csrpassword() As String
            Get
                Return Me.m_csrpasswordField
            End Get
            Set(ByVal value As String)
                Me.m_csrpasswordField = value
            End Set
        End Property

        Public Property newUserName() As String
            Get
                Return Me.m_newUserNameField
            End Get
            Set(ByVal value As String)
                Me.m_newUserNameField = value
            End Set
        End Property

        Public Property password() As String
            Get
                Return Me.m_passwordField
            End Get
            Set(ByVal value As String)
                Me.m_passwordField = value
            End Set
        End Property

        Public Property preferedEmailId() As String
            Get
                Return Me.m_preferedEmailIdField
            End Get
            Set(ByVal value As String)
                Me.m_preferedEmailIdField = value
            End Set
        End Property

        ''' <summary>
        ''' securityAnswer comes back with its original case and spacing, so " Blue" and "blue" are
        ''' distinct strings.
        ''' </summary>
        Public Property securityAnswer() As String
            Get
                Return Me.m_securityAnswerField
            End Get
            Set(ByVal value As String)
                Me.m_securityAnswerField = value
            End Set
        End Property

        ''' <summary>
        ''' securityQuestion is stored as text; no list of allowed questions is defined in this
        ''' class.
        ''' </summary>
        Public Property securityQuestion() As String
            Get
                Return Me.m_securityQuestionField
            End Get
            Set(ByVal value As String)
                Me.m_securityQuestionField = value
            End Set
        End Property

        ''' <summary>
        ''' userName returns Nothing until assigned.
        ''' </summary>
        Public Property userName() As String
            Get
                Return Me.m_userNameField
            End Get
            Set(ByVal value As String)
                Me.m_userNameField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' ChangeMSSecurityQAResponse
    ''' </summary>
    <Serializable()>
    Public Class ChangeMSSecurityQAResponse
        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults
    End Class

    ''' <summary>
    ''' ChangeMAContactEmailRequest
    ''' </summary>
    <Serializable()>
    Public Class ChangeMAContactEmailRequest
        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements DraviVio.CommonEntities.Library.IProviderParameters


        ''' <summary>
        ''' The field set matches ChangeMSLoginRequest. This is a separate type, so each copy is
        ''' edited on its own.
        ''' </summary>
        Private m_accountNumberField As String

        ''' <summary>
        ''' csrlogin here lives in m_csrloginField, the same layout as ChangeMSLoginRequest.
        ''' </summary>
        Private m_csrloginField As String

        Private m_csrpasswordField As String

        Private m_newUserNameField As String

        Private m_passwordField As String

        ''' <summary>
        ''' preferedEmailId holds the address this request carries, stored without a format check.
        ''' </summary>
        Private m_preferedEmailIdField As String

        Private m_securityAnswerField As String

        Private m_securityQuestionField As String

        Private m_userNameField As String

        Public Property accountNumber() As String
            Get
                Return Me.m_accountNumberField
            End Get
            Set(ByVal value As String)
                Me.m_accountNumberField = value
            End Set
        End Property

        ''' <summary>
        ''' csrlogin returns the CSR login exactly as assigned.
        ''' </summary>
        Public Property csrlogin() As String
            Get
                Return Me.m_csrloginField
            End Get
            Set(ByVal value As String)
                Me.m_csrloginField = value
            End Set
        End Property

        Public Property csrpassword() As String
            Get
                Return Me.m_csrpasswordField
            End Get
            Set(ByVal value As String)
                Me.m_csrpasswordField = value
            End Set
        End Property

        Public Property newUserName() As String
            Get
                Return Me.m_newUserNameField
            End Get
            Set(ByVal value As String)
                Me.m_newUserNameField = value
            End Set
        End Property

        Public Property password() As String
            Get
                Return Me.m_passwordField
            End Get
            Set(ByVal value As String)
                Me.m_passwordField = value
            End Set
        End Property

        ''' <summary>
        ''' preferedEmailId is read back verbatim, so case and spacing are whatever the caller
        ''' supplied.
        ''' </summary>
        Public Property preferedEmailId() As String
            Get
                Return Me.m_preferedEmailIdField
            End Get
            Set(ByVal value As String)
                Me.m_preferedEmailIdField = value
            End Set
        End Property

        Public Property securityAnswer() As String
            Get
                Return Me.m_securityAnswerField
            End Get
            Set(ByVal value As String)
                Me.m_securityAnswerField = value
            End Set
        End Property

        Public Property securityQuestion() As String
            Get
                Return Me.m_securityQuestionField
            End Get
            Set(ByVal value As String)
                Me.m_securityQuestionField = value
            End Set
        End Property

        ''' <summary>
        ''' userName returns Nothing until set.
        ''' </summary>
        Public Property userName() As String
            Get
                Return Me.m_userNameField
            End Get
            Set(ByVal value As String)
                Me.m_userNameField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' ChangeMAContactEmailResponse
    ''' </summary>
    <Serializable()>
    Public Class ChangeMAContactEmailResponse
        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults
    End Class

    ''' <summary>
    ''' RemoveEmailAccountRequest
    ''' </summary>
    <Serializable()>
    Public Class RemoveEmailAccountRequest
        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements DraviVio.CommonEntities.Library.IProviderParameters

        ''' <summary>
        ''' The field set matches ChangeMSLoginRequest. This is a separate type, so each copy is
        ''' edited on its own.
        ''' </summary>
        Private m_accountNumberField As String

        ''' <summary>
        ''' csrlogin here lives in m_csrloginField, matching ChangeMSLoginRequest.
        ''' </summary>
        Private m_csrloginField As String

        Private m_csrpasswordField As String

        Private m_newUserNameField As String

        Private m_passwordField As String

        Private m_preferedEmailIdField As String

        Private m_securityAnswerField As String

        Private m_securityQuestionField As String

        Private m_userNameField As String

        ''' <summary>
        ''' accountNumber is text, so leading zeros are kept.
        ''' </summary>
        Public Property accountNumber() As String
            Get
                Return Me.m_accountNumberField
            End Get
            Set(ByVal value As String)
                Me.m_accountNumberField = value
            End Set
        End Property

        ''' <summary>
        ''' csrlogin returns Nothing until the caller assigns it.
        ''' </summary>
        Public Property csrlogin() As String
            Get
                Return Me.m_csrloginField
            End Get
            Set(ByVal value As String)
                Me.m_csrloginField = value
            End Set
        End Property

        Public Property csrpassword() As String
            Get
                Return Me.m_csrpasswordField
            End Get
            Set(ByVal value As String)
                Me.m_csrpasswordField = value
            End Set
        End Property

        Public Property newUserName() As String
            Get
                Return Me.m_newUserNameField
            End Get
            Set(ByVal value As String)
                Me.m_newUserNameField = value
            End Set
        End Property

        ''' <summary>
        ''' password is a separate slot from csrpassword and returns Nothing unless set.
        ''' </summary>
        Public Property password() As String
            Get
                Return Me.m_passwordField
            End Get
            Set(ByVal value As String)
                Me.m_passwordField = value
            End Set
        End Property

        ''' <summary>
        ''' preferedEmailId comes back exactly as stored.
        ''' </summary>
        Public Property preferedEmailId() As String
            Get
                Return Me.m_preferedEmailIdField
            End Get
            Set(ByVal value As String)
                Me.m_preferedEmailIdField = value
            End Set
        End Property

        Public Property securityAnswer() As String
            Get
                Return Me.m_securityAnswerField
            End Get
            Set(ByVal value As String)
                Me.m_securityAnswerField = value
            End Set
        End Property

        Public Property securityQuestion() As String
            Get
                Return Me.m_securityQuestionField
            End Get
            Set(ByVal value As String)
                Me.m_securityQuestionField = value
            End Set
        End Property

        ''' <summary>
        ''' userName returns the stored name or Nothing.
        ''' </summary>
        Public Property userName() As String
            Get
                Return Me.m_userNameField
            End Get
            Set(ByVal value As String)
                Me.m_userNameField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' RemoveEmailAccountResponse
    ''' </summary>
    <Serializable()>
    Public Class RemoveEmailAccountResponse
        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults
    End Class

    ''' <summary>
    ''' ChangeEmailPasswordRequest
    ''' </summary>
    <Serializable()>
    Public Class ChangeEmailPasswordRequest
        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements DraviVio.CommonEntities.Library.IProviderParameters

        ''' <summary>
        ''' csrlogin and csrpassword are stored in m_loginField and m_passwordField, not in
        ''' fields named after them. ChangeEmailLoginRequest, CreateEmailAccountRequest and
        ''' ChangeMSEmailToPrimaryRequest repeat this shape, and the last one adds userName.
        ''' </summary>
        Private m_accountIdField As String

        Private m_emailAddressField As String

        ''' <summary>
        ''' emailDomain is free text, with no check that it is a valid domain.
        ''' </summary>
        Private m_emailDomainField As String

        ''' <summary>
        ''' emailHOHStatus is a String, so the status text the caller supplies is stored without
        ''' conversion.
        ''' </summary>
        Private m_emailHOHStatusField As String

        ''' <summary>
        ''' emailLogin and emailPassword are the mailbox credentials, separate from the csr pair
        ''' held in m_loginField and m_passwordField.
        ''' </summary>
        Private m_emailLoginField As String

        ''' <summary>
        ''' emailPassword is stored as given, independent of csrpassword.
        ''' </summary>
        Private m_emailPasswordField As String

        Private m_loginField As String

        ''' <summary>
        ''' newEmailLogin sits beside emailLogin, so a request can hold the old and new mailbox
        ''' login together.
        ''' </summary>
        Private m_newEmailLoginField As String

        Private m_passwordField As String

        ''' <summary>
        ''' provisionId is text, so "01" and "1" would be different IDs.
        ''' </summary>
        Private m_provisionIdField As String

        ''' <summary>
        ''' accountId returns the stored ID or Nothing.
        ''' </summary>
        Public Property accountId() As String
            Get
                Return Me.m_accountIdField
            End Get
            Set(ByVal value As String)
                Me.m_accountIdField = value
            End Set
        End Property

        ''' <summary>
        ''' emailAddress returns the full address exactly as assigned.
        ''' </summary>
        Public Property emailAddress() As String
            Get
                Return Me.m_emailAddressField
            End Get
            Set(ByVal value As String)
                Me.m_emailAddressField = value
            End Set
        End Property

        ''' <summary>
        ''' emailDomain returns the stored domain text.
        ''' </summary>
        Public Property emailDomain() As String
            Get
                Return Me.m_emailDomainField
            End Get
            Set(ByVal value As String)
                Me.m_emailDomainField = value
            End Set
        End Property

        ''' <summary>
        ''' emailHOHStatus returns the status string unchanged.
        ''' </summary>
        Public Property emailHOHStatus() As String
            Get
                Return Me.m_emailHOHStatusField
            End Get
            Set(ByVal value As String)
                Me.m_emailHOHStatusField = value
            End Set
        End Property

        ''' <summary>
        ''' emailLogin returns the current mailbox login, not newEmailLogin.
        ''' </summary>
        Public Property emailLogin() As String
            Get
                Return Me.m_emailLoginField
            End Get
            Set(ByVal value As String)
                Me.m_emailLoginField = value
            End Set
        End Property

        ''' <summary>
        ''' emailPassword returns m_emailPasswordField; csrpassword is a different slot.
        ''' </summary>
        Public Property emailPassword() As String
            Get
                Return Me.m_emailPasswordField
            End Get
            Set(ByVal value As String)
                Me.m_emailPasswordField = value
            End Set
        End Property

        ''' <summary>
        ''' csrlogin is stored in m_loginField, and binary serialization writes that field name.
        ''' </summary>
        Public Property csrlogin() As String
            Get
                Return Me.m_loginField
            End Get
            Set(ByVal value As String)
                Me.m_loginField = value
            End Set
        End Property

        ''' <summary>
        ''' newEmailLogin returns Nothing until set, whatever emailLogin holds.
        ''' </summary>
        Public Property newEmailLogin() As String
            Get
                Return Me.m_newEmailLoginField
            End Get
            Set(ByVal value As String)
                Me.m_newEmailLoginField = value
            End Set
        End Property

        ''' <summary>
        ''' csrpassword is stored in m_passwordField, and binary serialization writes that field
        ''' name.
        ''' </summary>
        Public Property csrpassword() As String
            Get
                Return Me.m_passwordField
            End Get
            Set(ByVal value As String)
                Me.m_passwordField = value
            End Set
        End Property

        ''' <summary>
        ''' provisionId returns the stored ID text.
        ''' </summary>
        Public Property provisionId() As String
            Get
                Return Me.m_provisionIdField
            End Get
            Set(ByVal value As String)
                Me.m_provisionIdField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' ChangeEmailPasswordResponse
    ''' </summary>
    <Serializable()>
    Public Class ChangeEmailPasswordResponse
        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults
    End Class

    ''' <summary>
    ''' ChangeEmailLoginRequest
    ''' </summary>
    <Serializable()>
    Public Class ChangeEmailLoginRequest
        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements DraviVio.CommonEntities.Library.IProviderParameters

        ''' <summary>
        ''' This class has the same fields and property names as ChangeEmailPasswordRequest, but
        ''' as a separate type.
        ''' </summary>
        Private m_accountIdField As String

        ''' <summary>
        ''' Field layout matches ChangeEmailPasswordRequest, so the same mapping code shape fits,
        ''' but values do not move between the two types on their own.
        ''' </summary>
        Private m_emailAddressField As String

        Private m_emailDomainField As String

        Private m_emailHOHStatusField As String

        ''' <summary>
        ''' emailLogin holds the mailbox login being changed; the replacement goes in newEmailLogin.
        ''' </summary>
        Private m_emailLoginField As String

        Private m_emailPasswordField As String

        Private m_loginField As String

        ''' <summary>
        ''' newEmailLogin is the second login slot; nothing here checks that it differs from
        ''' emailLogin.
        ''' </summary>
        Private m_newEmailLoginField As String

        Private m_passwordField As String

        Private m_provisionIdField As String

        Public Property accountId() As String
            Get
                Return Me.m_accountIdField
            End Get
            Set(ByVal value As String)
                Me.m_accountIdField = value
            End Set
        End Property

        Public Property emailAddress() As String
            Get
                Return Me.m_emailAddressField
            End Get
            Set(ByVal value As String)
                Me.m_emailAddressField = value
            End Set
        End Property

        Public Property emailDomain() As String
            Get
                Return Me.m_emailDomainField
            End Get
            Set(ByVal value As String)
                Me.m_emailDomainField = value
            End Set
        End Property

        Public Property emailHOHStatus() As String
            Get
                Return Me.m_emailHOHStatusField
            End Get
            Set(ByVal value As String)
                Me.m_emailHOHStatusField = value
            End Set
        End Property

        ''' <summary>
        ''' emailLogin returns the current mailbox login as stored.
        ''' </summary>
        Public Property emailLogin() As String
            Get
                Return Me.m_emailLoginField
            End Get
            Set(ByVal value As String)
                Me.m_emailLoginField = value
            End Set
        End Property

        Public Property emailPassword() As String
            Get
                Return Me.m_emailPasswordField
            End Get
            Set(ByVal value As String)
                Me.m_emailPasswordField = value
            End Set
        End Property

        ''' <summary>
        ''' csrlogin reads m_loginField, as in ChangeEmailPasswordRequest.
        ''' </summary>
        Public Property csrlogin() As String
            Get
                Return Me.m_loginField
            End Get
            Set(ByVal value As String)
                Me.m_loginField = value
            End Set
        End Property

        ''' <summary>
        ''' newEmailLogin returns Nothing until set.
        ''' </summary>
        Public Property newEmailLogin() As String
            Get
                Return Me.m_newEmailLoginField
            End Get
            Set(ByVal value As String)
                Me.m_newEmailLoginField = value
            End Set
        End Property

        ''' <summary>
        ''' csrpassword reads m_passwordField.
        ''' </summary>
        Public Property csrpassword() As String
            Get
                Return Me.m_passwordField
            End Get
            Set(ByVal value As String)
                Me.m_passwordField = value
            End Set
        End Property

        Public Property provisionId() As String
            Get
                Return Me.m_provisionIdField
            End Get
            Set(ByVal value As String)
                Me.m_provisionIdField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' ChangeEmailLoginResponse
    ''' </summary>
    <Serializable()>
    Public Class ChangeEmailLoginResponse
        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults
    End Class

    ''' <summary>
    ''' CreateEmailAccountRequest
    ''' </summary>
    <Serializable()>
    Public Class CreateEmailAccountRequest
        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements DraviVio.CommonEntities.Library.IProviderParameters
        ''' <summary>
        ''' This class has the same fields and property names as ChangeEmailPasswordRequest, but
        ''' as a separate type.
        ''' </summary>
        Private m_accountIdField As String

        ''' <summary>
        ''' CreateEmailAccountRequest keeps the newEmailLogin slot even though its own purpose is
        ''' creating an account; a filler may leave it Nothing.
        ''' </summary>
        Private m_emailAddressField As String

        Private m_emailDomainField As String

        Private m_emailHOHStatusField As String

        ''' <summary>
        ''' emailLogin and emailPassword carry the mailbox credentials for the account being
        ''' created, separate from the csr pair.
        ''' </summary>
        Private m_emailLoginField As String

        Private m_emailPasswordField As String

        Private m_loginField As String

        Private m_newEmailLoginField As String

        Private m_passwordField As String

        Private m_provisionIdField As String

        Public Property accountId() As String
            Get
                Return Me.m_accountIdField
            End Get
            Set(ByVal value As String)
                Me.m_accountIdField = value
            End Set
        End Property

        ''' <summary>
        ''' emailAddress is returned exactly as assigned, with no lower-casing.
        ''' </summary>
        Public Property emailAddress() As String
            Get
                Return Me.m_emailAddressField
            End Get
            Set(ByVal value As String)
                Me.m_emailAddressField = value
            End Set
        End Property

        Public Property emailDomain() As String
            Get
                Return Me.m_emailDomainField
            End Get
            Set(ByVal value As String)
                Me.m_emailDomainField = value
            End Set
        End Property

        Public Property emailHOHStatus() As String
            Get
                Return Me.m_emailHOHStatusField
            End Get
            Set(ByVal value As String)
                Me.m_emailHOHStatusField = value
            End Set
        End Property

        ''' <summary>
        ''' emailLogin returns the mailbox login as stored.
        ''' </summary>
        Public Property emailLogin() As String
            Get
                Return Me.m_emailLoginField
            End Get
            Set(ByVal value As String)
                Me.m_emailLoginField = value
            End Set
        End Property

        Public Property emailPassword() As String
            Get
                Return Me.m_emailPasswordField
            End Get
            Set(ByVal value As String)
                Me.m_emailPasswordField = value
            End Set
        End Property

        ''' <summary>
        ''' csrlogin reads m_loginField.
        ''' </summary>
        Public Property csrlogin() As String
            Get
                Return Me.m_loginField
            End Get
            Set(ByVal value As String)
                Me.m_loginField = value
            End Set
        End Property

        Public Property newEmailLogin() As String
            Get
                Return Me.m_newEmailLoginField
            End Get
            Set(ByVal value As String)
                Me.m_newEmailLoginField = value
            End Set
        End Property

        ''' <summary>
        ''' csrpassword reads m_passwordField.
        ''' </summary>
        Public Property csrpassword() As String
            Get
                Return Me.m_passwordField
            End Get
            Set(ByVal value As String)
                Me.m_passwordField = value
            End Set
        End Property

        ''' <summary>
        ''' provisionId returns the stored ID text.
        ''' </summary>
        Public Property provisionId() As String
            Get
                Return Me.m_provisionIdField
            End Get
            Set(ByVal value As String)
                Me.m_provisionIdField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' CreateEmailAccountResponse
    ''' </summary>
    <Serializable()>
    Public Class CreateEmailAccountResponse
        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults
    End Class

    ''' <summary>
    ''' GetMSBillingSystemLinkRequest
    ''' </summary>
    <Serializable()>
    Public Class GetMSBillingSystemLinkRequest
        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements DraviVio.CommonEntities.Library.IProviderParameters

        ''' <summary>
        ''' The credentials here are exposed as login and password, without the csr prefix that
        ''' most requests in this file use. successPage is stored as given, with no check on its
        ''' form.
        ''' </summary>
        Private m_accountIdField As String

        ''' <summary>
        ''' m_loginField and m_passwordField back the properties login and password directly, so
        ''' field and property names line up here.
        ''' </summary>
        Private m_loginField As String

        Private m_passwordField As String

        ''' <summary>
        ''' successPage holds a page address as plain text.
        ''' </summary>
        Private m_successPageField As String

        ''' <summary>
        ''' accountId returns Nothing until set.
        ''' </summary>
        Public Property accountId() As String
            Get
                Return Me.m_accountIdField
            End Get
            Set(ByVal value As String)
                Me.m_accountIdField = value
            End Set
        End Property

        ''' <summary>
        ''' login returns m_loginField exactly as assigned.
        ''' </summary>
        Public Property login() As String
            Get
                Return Me.m_loginField
            End Get
            Set(ByVal value As String)
                Me.m_loginField = value
            End Set
        End Property

        Public Property password() As String
            Get
                Return Me.m_passwordField
            End Get
            Set(ByVal value As String)
                Me.m_passwordField = value
            End Set
        End Property

        ''' <summary>
        ''' successPage is read back verbatim; relative or absolute addresses are both stored as
        ''' given.
        ''' </summary>
        Public Property successPage() As String
            Get
                Return Me.m_successPageField
            End Get
            Set(ByVal value As String)
                Me.m_successPageField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' GetMSBillingSystemLinkResponse
    ''' </summary>
    <Serializable()>
    Public Class GetMSBillingSystemLinkResponse
        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults

        ''' <summary>
        ''' URL is stored in m_uRLField, and binary serialization writes that spelling,
        ''' lower-case u included.
        ''' </summary>
        Private m_uRLField As String

        ''' <summary>
        ''' billingSys is free text naming a billing system; no fixed list is defined here.
        ''' </summary>
        Private m_billingSysField As String

        ''' <summary>
        ''' m_dField, m_kField and m_sField are plain String slots, each Nothing until set.
        ''' </summary>
        Private m_dField As String

        Private m_kField As String

        Private m_sField As String

        ''' <summary>
        ''' billingSys returns the stored text or Nothing.
        ''' </summary>
        Public Property billingSys() As String
            Get
                Return Me.m_billingSysField
            End Get
            Set(ByVal value As String)
                Me.m_billingSysField = value
            End Set
        End Property

        ''' <summary>
        ''' URL returns the stored link text exactly as assigned, with no parsing.
        ''' </summary>
        Public Property URL() As String
            Get
                Return Me.m_uRLField
            End Get
            Set(ByVal value As String)
                Me.m_uRLField = value
            End Set
        End Property

        ''' <summary>
        ''' d, s and k each store and return a String with no checks; their properties are declared
        ''' in the order d, s, k while the fields run d, k, s.
        ''' </summary>
        Public Property d() As String
            Get
                Return Me.m_dField
            End Get
            Set(ByVal value As String)
                Me.m_dField = value
            End Set
        End Property

        ''' <summary>
        ''' s returns m_sField unchanged.
        ''' </summary>
        Public Property s() As String
            Get
                Return Me.m_sField
            End Get
            Set(ByVal value As String)
                Me.m_sField = value
            End Set
        End Property

        ''' <summary>
        ''' k returns m_kField unchanged.
        ''' </summary>
        Public Property k() As String
            Get
                Return Me.m_kField
            End Get
            Set(ByVal value As String)
                Me.m_kField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' GetMSWebspaceSummaryRequest
    ''' </summary>
    <Serializable()>
    Public Class GetMSWebspaceSummaryRequest
        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements DraviVio.CommonEntities.Library.IProviderParameters
        ''' <summary>
        ''' csrlogin and csrpassword are stored in m_loginField and m_passwordField. The array
        ''' properties start as Nothing, not as empty arrays.
        ''' </summary>
        Private m_accountIdField As String

        ''' <summary>
        ''' emailArray is declared as String() while modemArray uses the m_modemArrayField() As
        ''' String form; in VB both declare the same one-dimensional String array type.
        ''' </summary>
        Private m_emailArrayField As String()

        Private m_loginField As String

        ''' <summary>
        ''' modemArray starts as Nothing, so callers check it before reading Length or looping.
        ''' </summary>
        Private m_modemArrayField() As String

        ''' <summary>
        ''' packageArray here holds PackageInfo, not the PackageDetailInfo used by
        ''' AuthenticateMsExResponse; the two element types have different members.
        ''' </summary>
        Private m_packageArrayField() As PackageInfo

        Private m_passwordField As String

        ''' <summary>
        ''' type is free text, with no fixed list of values defined in this class.
        ''' </summary>
        Private m_typeField As String

        ''' <summary>
        ''' userName is a separate slot from csrlogin.
        ''' </summary>
        Private m_userNameField As String

        Public Property accountId() As String
            Get
                Return Me.m_accountIdField
            End Get
            Set(ByVal value As String)
                Me.m_accountIdField = value
            End Set
        End Property

        ''' <summary>
        ''' emailArray returns the stored array itself, so changing an element through it changes
        ''' this request.
        ''' </summary>
        Public Property emailArray() As String()
            Get
                Return Me.m_emailArrayField
            End Get
            Set(ByVal value As String())
                Me.m_emailArrayField = value
            End Set
        End Property

        Public Property csrlogin() As String
            Get
                Return Me.m_loginField
            End Get
            Set(ByVal value As String)
                Me.m_loginField = value
            End Set
        End Property

        ''' <summary>
        ''' modemArray returns Nothing until an array is assigned.
        ''' </summary>
        Public Property modemArray() As String()
            Get
                Return Me.m_modemArrayField
            End Get
            Set(ByVal value As String())
                Me.m_modemArrayField = value
            End Set
        End Property

        ''' <summary>
        ''' packageArray returns the caller's array reference; editing a PackageInfo in it edits the
        ''' object this request holds.
        ''' </summary>
        Public Property packageArray() As PackageInfo()
            Get
                Return Me.m_packageArrayField
            End Get
            Set(ByVal value As PackageInfo())
                Me.m_packageArrayField = value
            End Set
        End Property

        Public Property csrpassword() As String
            Get
                Return Me.m_passwordField
            End Get
            Set(ByVal value As String)
                Me.m_passwordField = value
            End Set
        End Property

        ''' <summary>
        ''' type returns the stored text or Nothing.
        ''' </summary>
        Public Property type() As String
            Get
                Return Me.m_typeField
            End Get
            Set(ByVal value As String)
                Me.m_typeField = value
            End Set
        End Property

        Public Property userName() As String
            Get
                Return Me.m_userNameField
            End Get
            Set(ByVal value As String)
                Me.m_userNameField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' GetMSWebspaceSummaryResponse
    ''' </summary>
    <Serializable()>
    Public Class GetMSWebspaceSummaryResponse
        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults
        ''' <summary>
        ''' This response carries the request's fields plus preferedEmailId, securityAnswer,
        ''' securityKeyArray and securityQuestion. Each property is stored on its own, and
        ''' nothing here copies values over from the request.
        ''' </summary>
        Private m_accountIdField As String

        ''' <summary>
        ''' emailArray on the response is a separate array slot from the request's, so assigning one
        ''' does not fill the other.
        ''' </summary>
        Private m_emailArrayField As String()

        Private m_loginField As String

        Private m_modemArrayField() As String

        Private m_packageArrayField() As PackageInfo

        ''' <summary>
        ''' preferedEmailId is one of the fields the response adds, returned as stored.
        ''' </summary>
        Private m_preferedEmailIdField As String

        Private m_securityAnswerField As String

        ''' <summary>
        ''' securityKeyArray here is a plain String(), not the SecurityKeyArray class that
        ''' PackageInfo uses, even though the names match.
        ''' </summary>
        Private m_securityKeyArrayField As String()

        ''' <summary>
        ''' securityQuestion is stored next to securityAnswer with no pairing rule.
        ''' </summary>
        Private m_securityQuestionField As String

        Private m_passwordField As String

        Private m_typeField As String

        Private m_userNameField As String

        Public Property accountId() As String
            Get
                Return Me.m_accountIdField
            End Get
            Set(ByVal value As String)
                Me.m_accountIdField = value
            End Set
        End Property

        ''' <summary>
        ''' emailArray returns the stored array reference rather than a copy.
        ''' </summary>
        Public Property emailArray() As String()
            Get
                Return Me.m_emailArrayField
            End Get
            Set(ByVal value As String())
                Me.m_emailArrayField = value
            End Set
        End Property

        Public Property csrlogin() As String
            Get
                Return Me.m_loginField
            End Get
            Set(ByVal value As String)
                Me.m_loginField = value
            End Set
        End Property

        Public Property modemArray() As String()
            Get
                Return Me.m_modemArrayField
            End Get
            Set(ByVal value As String())
                Me.m_modemArrayField = value
            End Set
        End Property

        ''' <summary>
        ''' packageArray returns Nothing until the filler assigns an array.
        ''' </summary>
        Public Property packageArray() As PackageInfo()
            Get
                Return Me.m_packageArrayField
            End Get
            Set(ByVal value As PackageInfo())
                Me.m_packageArrayField = value
            End Set
        End Property

        ''' <summary>
        ''' preferedEmailId returns the stored address text.
        ''' </summary>
        Public Property preferedEmailId() As String
            Get
                Return Me.m_preferedEmailIdField
            End Get
            Set(ByVal value As String)
                Me.m_preferedEmailIdField = value
            End Set
        End Property

        Public Property securityAnswer() As String
            Get
                Return Me.m_securityAnswerField
            End Get
            Set(ByVal value As String)
                Me.m_securityAnswerField = value
            End Set
        End Property

        ''' <summary>
        ''' securityKeyArray returns the stored String array; changing an element through it changes
        ''' this response.
        ''' </summary>
        Public Property securityKeyArray() As String()
            Get
                Return Me.m_securityKeyArrayField
            End Get
            Set(ByVal value As String())
                Me.m_securityKeyArrayField = value
            End Set
        End Property

        ''' <summary>
        ''' securityQuestion returns Nothing until set.
        ''' </summary>
        Public Property securityQuestion() As String
            Get
                Return Me.m_securityQuestionField
            End Get
            Set(ByVal value As String)
                Me.m_securityQuestionField = value
            End Set
        End Property

        Public Property csrpassword() As String
            Get
                Return Me.m_passwordField
            End Get
            Set(ByVal value As String)
                Me.m_passwordField = value
            End Set
        End Property

        Public Property type() As String
            Get
                Return Me.m_typeField
            End Get
            Set(ByVal value As String)
                Me.m_typeField = value
            End Set
        End Property

        Public Property userName() As String
            Get
                Return Me.m_userNameField
            End Get
            Set(ByVal value As String)
                Me.m_userNameField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' ChangeMSEmailToPrimaryRequest
    ''' </summary>
    <Serializable()>
    Public Class ChangeMSEmailToPrimaryRequest
        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements DraviVio.CommonEntities.Library.IProviderParameters
        ''' <summary>
        ''' This class has the fields of ChangeEmailPasswordRequest plus userName.
        ''' </summary>
        Private m_accountIdField As String

        Private m_emailAddressField As String

        Private m_emailDomainField As String

        Private m_emailHOHStatusField As String

        Private m_emailLoginField As String

        Private m_emailPasswordField As String

        Private m_loginField As String

        Private m_newEmailLoginField As String

        Private m_passwordField As String

        Private m_provisionIdField As String

        ''' <summary>
        ''' m_userNameField is the one field this class adds to the ChangeEmailPasswordRequest
        ''' layout.
        ''' </summary>
        Private m_userNameField As String

        Public Property accountId() As String
            Get
                Return Me.m_accountIdField
            End Get
            Set(ByVal value As String)
                Me.m_accountIdField = value
            End Set
        End Property

        Public Property emailAddress() As String
            Get
                Return Me.m_emailAddressField
            End Get
            Set(ByVal value As String)
                Me.m_emailAddressField = value
            End Set
        End Property

        Public Property emailDomain() As String
            Get
                Return Me.m_emailDomainField
            End Get
            Set(ByVal value As String)
                Me.m_emailDomainField = value
            End Set
        End Property

        Public Property emailHOHStatus() As String
            Get
                Return Me.m_emailHOHStatusField
            End Get
            Set(ByVal value As String)
                Me.m_emailHOHStatusField = value
            End Set
        End Property

        Public Property emailLogin() As String
            Get
                Return Me.m_emailLoginField
            End Get
            Set(ByVal value As String)
                Me.m_emailLoginField = value
            End Set
        End Property

        Public Property emailPassword() As String
            Get
                Return Me.m_emailPasswordField
            End Get
            Set(ByVal value As String)
                Me.m_emailPasswordField = value
            End Set
        End Property

        ''' <summary>
        ''' csrlogin reads m_loginField, like the other email requests.
        ''' </summary>
        Public Property csrlogin() As String
            Get
                Return Me.m_loginField
            End Get
            Set(ByVal value As String)
                Me.m_loginField = value
            End Set
        End Property

        Public Property newEmailLogin() As String
            Get
                Return Me.m_newEmailLoginField
            End Get
            Set(ByVal value As String)
                Me.m_newEmailLoginField = value
            End Set
        End Property

        Public Property csrpassword() As String
            Get
                Return Me.m_passwordField
            End Get
            Set(ByVal value As String)
                Me.m_passwordField = value
            End Set
        End Property

        Public Property provisionId() As String
            Get
                Return Me.m_provisionIdField
            End Get
            Set(ByVal value As String)
                Me.m_provisionIdField = value
            End Set
        End Property

        ''' <summary>
        ''' userName returns Nothing until set, separate from emailLogin and csrlogin.
        ''' </summary>
        Public Property userName() As String
            Get
                Return Me.m_userNameField
            End Get
            Set(ByVal value As String)
                Me.m_userNameField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' ChangeMSEmailToPrimaryResponse
    ''' </summary>
    <Serializable()>
    Public Class ChangeMSEmailToPrimaryResponse
        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults
    End Class

    ''' <summary>
    ''' GetEmailAddressListForLoginRequest
    ''' </summary>
    <Serializable()>
    Public Class GetEmailAddressListForLoginRequest
        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements DraviVio.CommonEntities.Library.IProviderParameters
        ''' <summary>
        ''' families uses PackageInfo, the same element type that other classes here hold under
        ''' the name packageArray.
        ''' </summary>
        Private m_accountIdField As String

        ''' <summary>
        ''' csrLogin here is backed by m_csrLoginField, unlike the ChangeEmail requests, which keep
        ''' their csrlogin in m_loginField.
        ''' </summary>
        Private m_csrLoginField As String

        Private m_csrPasswordField As String

        ''' <summary>
        ''' families starts as Nothing, so callers test it before looping.
        ''' </summary>
        Private m_familiesField() As PackageInfo

        ''' <summary>
        ''' userName is stored apart from csrLogin.
        ''' </summary>
        Private m_userNameField As String

        Public Property accountId() As String
            Get
                Return Me.m_accountIdField
            End Get
            Set(ByVal value As String)
                Me.m_accountIdField = value
            End Set
        End Property

        Public Property csrLogin() As String
            Get
                Return Me.m_csrLoginField
            End Get
            Set(ByVal value As String)
                Me.m_csrLoginField = value
            End Set
        End Property

        Public Property csrPassword() As String
            Get
                Return Me.m_csrPasswordField
            End Get
            Set(ByVal value As String)
                Me.m_csrPasswordField = value
            End Set
        End Property

        ''' <summary>
        ''' families returns the stored PackageInfo array itself; edits to its elements are seen by
        ''' this request.
        ''' </summary>
        Public Property families() As PackageInfo()
            Get
                Return Me.m_familiesField
            End Get
            Set(ByVal value As PackageInfo())
                Me.m_familiesField = value
            End Set
        End Property

        ''' <summary>
        ''' userName returns the stored name or Nothing.
        ''' </summary>
        Public Property userName() As String
            Get
                Return Me.m_userNameField
            End Get
            Set(ByVal value As String)
                Me.m_userNameField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' GetEmailAddressListForLoginResponse
    ''' </summary>
    <Serializable()>
    Public Class GetEmailAddressListForLoginResponse
        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults
        ''' <summary>
        ''' This response has the same five fields as its request, but the two are separate
        ''' types. A value set on one is not visible on the other.
        ''' </summary>
        Private m_accountIdField As String
        ''' <summary>
        ''' csrLogin on the response is backed by its own field, so copying from the request means
        ''' setting it here explicitly.
        ''' </summary>
        Private m_csrLoginField As String
        Private m_csrPasswordField As String
        ''' <summary>
        ''' families on the response starts as Nothing, independent of the request's families.
        ''' </summary>
        Private m_familiesField() As PackageInfo
        Private m_userNameField As String

        Public Property accountId() As String
            Get
                Return Me.m_accountIdField
            End Get
            Set(ByVal value As String)
                Me.m_accountIdField = value
            End Set
        End Property

        Public Property csrLogin() As String
            Get
                Return Me.m_csrLoginField
            End Get
            Set(ByVal value As String)
                Me.m_csrLoginField = value
            End Set
        End Property

        Public Property csrPassword() As String
            Get
                Return Me.m_csrPasswordField
            End Get
            Set(ByVal value As String)
                Me.m_csrPasswordField = value
            End Set
        End Property

        ''' <summary>
        ''' families returns the stored array reference, or Nothing if unset.
        ''' </summary>
        Public Property families() As PackageInfo()
            Get
                Return Me.m_familiesField
            End Get
            Set(ByVal value As PackageInfo())
                Me.m_familiesField = value
            End Set
        End Property

        Public Property userName() As String
            Get
                Return Me.m_userNameField
            End Get
            Set(ByVal value As String)
                Me.m_userNameField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' GetMSContactEmailAddressRequest
    ''' </summary>
    <Serializable()>
    Public Class GetMSContactEmailAddressRequest
        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements DraviVio.CommonEntities.Library.IProviderParameters
        ''' <summary>
        ''' GetMSSecurityKeysRequest and GetMSSecurityQAForAccountRequest declare the same
        ''' eleven fields. webspaceArray appears on these requests but not on their responses.
        ''' </summary>
        Private m_accountIdField As String

        Private m_csrLoginField As String

        Private m_csrPasswordField As String

        ''' <summary>
        ''' emailArray, modemArray and webspaceArray are String arrays, while packageArray holds
        ''' PackageInfo objects.
        ''' </summary>
        Private m_emailArrayField() As String

        Private m_modemArrayField() As String

        ''' <summary>
        ''' packageArray starts as Nothing and is returned by reference once set.
        ''' </summary>
        Private m_packageArrayField() As PackageInfo

        ''' <summary>
        ''' securityAnswer and securityQuestion sit on this request with no rule tying them
        ''' together.
        ''' </summary>
        Private m_securityAnswerField As String

        Private m_securityQuestionField As String

        ''' <summary>
        ''' type is free text.
        ''' </summary>
        Private m_typeField As String

        Private m_userNameField As String

        ''' <summary>
        ''' webspaceArray is a String array, unlike the single webspace String that PackageInfo
        ''' carries.
        ''' </summary>
        Private m_webspaceArrayField() As String

        Public Property accountId() As String
            Get
                Return Me.m_accountIdField
            End Get
            Set(ByVal value As String)
                Me.m_accountIdField = value
            End Set
        End Property

        Public Property csrLogin() As String
            Get
                Return Me.m_csrLoginField
            End Get
            Set(ByVal value As String)
                Me.m_csrLoginField = value
            End Set
        End Property

        Public Property csrPassword() As String
            Get
                Return Me.m_csrPasswordField
            End Get
            Set(ByVal value As String)
                Me.m_csrPasswordField = value
            End Set
        End Property

        ''' <summary>
        ''' emailArray returns the stored array itself, or Nothing.
        ''' </summary>
        Public Property emailArray() As String()
            Get
                Return Me.m_emailArrayField
            End Get
            Set(ByVal value As String())
                Me.m_emailArrayField = value
            End Set
        End Property

        Public Property modemArray() As String()
            Get
                Return Me.m_modemArrayField
            End Get
            Set(ByVal value As String())
                Me.m_modemArrayField = value
            End Set
        End Property

        Public Property packageArray() As PackageInfo()
            Get
                Return Me.m_packageArrayField
            End Get
            Set(ByVal value As PackageInfo())
                Me.m_packageArrayField = value
            End Set
        End Property

        Public Property securityAnswer() As String
            Get
                Return Me.m_securityAnswerField
            End Get
            Set(ByVal value As String)
                Me.m_securityAnswerField = value
            End Set
        End Property

        Public Property securityQuestion() As String
            Get
                Return Me.m_securityQuestionField
            End Get
            Set(ByVal value As String)
                Me.m_securityQuestionField = value
            End Set
        End Property

        Public Property type() As String
            Get
                Return Me.m_typeField
            End Get
            Set(ByVal value As String)
                Me.m_typeField = value
            End Set
        End Property

        Public Property userName() As String
            Get
                Return Me.m_userNameField
            End Get
            Set(ByVal value As String)
                Me.m_userNameField = value
            End Set
        End Property

        ''' <summary>
        ''' webspaceArray returns Nothing until set; For Each over it would throw in that state.
        ''' </summary>
        Public Property webspaceArray() As String()
            Get
                Return Me.m_webspaceArrayField
            End Get
            Set(ByVal value As String())
                Me.m_webspaceArrayField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' GetMSContactEmailAddressResponse
    ''' </summary>
    <Serializable()>
    Public Class GetMSContactEmailAddressResponse
        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults
        ''' <summary>
        ''' GetMSSecurityKeysResponse and GetMSSecurityQAForAccountResponse share this shape.
        ''' Compared with the requests, it has no webspaceArray and adds preferedEmailId and
        ''' securityKeyArray, so the fields cannot be copied one to one between request and
        ''' response.
        ''' </summary>
        Private m_accountIdField As String

        Private m_csrLoginField As String

        Private m_csrPasswordField As String

        Private m_emailArrayField() As String

        Private m_modemArrayField() As String

        Private m_packageArrayField() As PackageInfo

        ''' <summary>
        ''' preferedEmailId is one of the two slots the response adds over its request.
        ''' </summary>
        Private m_preferedEmailIdField As String

        Private m_securityAnswerField As String

        ''' <summary>
        ''' securityKeyArray is a String array, not the SecurityKeyArray class, despite the shared
        ''' name.
        ''' </summary>
        Private m_securityKeyArrayField() As String

        Private m_securityQuestionField As String

        Private m_typeField As String

        Private m_userNameField As String

        Public Property accountId() As String
            Get
                Return Me.m_accountIdField
            End Get
            Set(ByVal value As String)
                Me.m_accountIdField = value
            End Set
        End Property

        Public Property csrLogin() As String
            Get
                Return Me.m_csrLoginField
            End Get
            Set(ByVal value As String)
                Me.m_csrLoginField = value
            End Set
        End Property

        Public Property csrPassword() As String
            Get
                Return Me.m_csrPasswordField
            End Get
            Set(ByVal value As String)
                Me.m_csrPasswordField = value
            End Set
        End Property

        ''' <summary>
        ''' emailArray returns the stored reference; no copy is made.
        ''' </summary>
        Public Property emailArray() As String()
            Get
                Return Me.m_emailArrayField
            End Get
            Set(ByVal value As String())
                Me.m_emailArrayField = value
            End Set
        End Property

        Public Property modemArray() As String()
            Get
                Return Me.m_modemArrayField
            End Get
            Set(ByVal value As String())
                Me.m_modemArrayField = value
            End Set
        End Property

        Public Property packageArray() As PackageInfo()
            Get
                Return Me.m_packageArrayField
            End Get
            Set(ByVal value As PackageInfo())
                Me.m_packageArrayField = value
            End Set
        End Property

        Public Property preferedEmailId() As String
            Get
                Return Me.m_preferedEmailIdField
            End Get
            Set(ByVal value As String)
                Me.m_preferedEmailIdField = value
            End Set
        End Property

        Public Property securityAnswer() As String
            Get
                Return Me.m_securityAnswerField
            End Get
            Set(ByVal value As String)
                Me.m_securityAnswerField = value
            End Set
        End Property

        ''' <summary>
        ''' securityKeyArray returns Nothing until the filler assigns an array.
        ''' </summary>
        Public Property securityKeyArray() As String()
            Get
                Return Me.m_securityKeyArrayField
            End Get
            Set(ByVal value As String())
                Me.m_securityKeyArrayField = value
            End Set
        End Property

        Public Property securityQuestion() As String
            Get
                Return Me.m_securityQuestionField
            End Get
            Set(ByVal value As String)
                Me.m_securityQuestionField = value
            End Set
        End Property

        Public Property type() As String
            Get
                Return Me.m_typeField
            End Get
            Set(ByVal value As String)
                Me.m_typeField = value
            End Set
        End Property

        Public Property userName() As String
            Get
                Return Me.m_userNameField
            End Get
            Set(ByVal value As String)
                Me.m_userNameField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' GetMSSecurityKeysRequest
    ''' </summary>
    <Serializable()>
    Public Class GetMSSecurityKeysRequest
        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements DraviVio.CommonEntities.Library.IProviderParameters
        ''' <summary>
        ''' The field set matches GetMSContactEmailAddressRequest, but this is a separate type.
        ''' </summary>
        Private m_accountIdField As String

        ''' <summary>
        ''' csrLogin here is backed by m_csrLoginField.
        ''' </summary>
        Private m_csrLoginField As String

        Private m_csrPasswordField As String

        Private m_emailArrayField() As String

        Private m_modemArrayField() As String

        Private m_packageArrayField() As PackageInfo

        Private m_securityAnswerField As String

        Private m_securityQuestionField As String

        Private m_typeField As String

        Private m_userNameField As String

        ''' <summary>
        ''' webspaceArray appears on this request but has no counterpart on
        ''' GetMSSecurityKeysResponse.
        ''' </summary>
        Private m_webspaceArrayField() As String

        Public Property accountId() As String
            Get
                Return Me.m_accountIdField
            End Get
            Set(ByVal value As String)
                Me.m_accountIdField = value
            End Set
        End Property

        Public Property csrLogin() As String
            Get
                Return Me.m_csrLoginField
            End Get
            Set(ByVal value As String)
                Me.m_csrLoginField = value
            End Set
        End Property

        Public Property csrPassword() As String
            Get
                Return Me.m_csrPasswordField
            End Get
            Set(ByVal value As String)
                Me.m_csrPasswordField = value
            End Set
        End Property

        Public Property emailArray() As String()
            Get
                Return Me.m_emailArrayField
            End Get
            Set(ByVal value As String())
                Me.m_emailArrayField = value
            End Set
        End Property

        Public Property modemArray() As String()
            Get
                Return Me.m_modemArrayField
            End Get
            Set(ByVal value As String())
                Me.m_modemArrayField = value
            End Set
        End Property

        ''' <summary>
        ''' packageArray returns the stored PackageInfo array, or Nothing.
        ''' </summary>
        Public Property packageArray() As PackageInfo()
            Get
                Return Me.m_packageArrayField
            End Get
            Set(ByVal value As PackageInfo())
                Me.m_packageArrayField = value
            End Set
        End Property

        Public Property securityAnswer() As String
            Get
                Return Me.m_securityAnswerField
            End Get
            Set(ByVal value As String)
                Me.m_securityAnswerField = value
            End Set
        End Property

        Public Property securityQuestion() As String
            Get
                Return Me.m_securityQuestionField
            End Get
            Set(ByVal value As String)
                Me.m_securityQuestionField = value
            End Set
        End Property

        Public Property type() As String
            Get
                Return Me.m_typeField
            End Get
            Set(ByVal value As String)
                Me.m_typeField = value
            End Set
        End Property

        Public Property userName() As String
            Get
                Return Me.m_userNameField
            End Get
            Set(ByVal value As String)
                Me.m_userNameField = value
            End Set
        End Property

        ''' <summary>
        ''' webspaceArray returns the stored array reference.
        ''' </summary>
        Public Property webspaceArray() As String()
            Get
                Return Me.m_webspaceArrayField
            End Get
            Set(ByVal value As String())
                Me.m_webspaceArrayField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' GetMSSecurityKeysResponse
    ''' </summary>
    <Serializable()>
    Public Class GetMSSecurityKeysResponse
        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults
        ''' <summary>
        ''' The field set matches GetMSContactEmailAddressResponse, but this is a separate type.
        ''' </summary>
        Private m_accountIdField As String

        Private m_csrLoginField As String

        Private m_csrPasswordField As String

        Private m_emailArrayField() As String

        Private m_modemArrayField() As String

        Private m_packageArrayField() As PackageInfo

        Private m_preferedEmailIdField As String

        Private m_securityAnswerField As String

        ''' <summary>
        ''' securityKeyArray is a plain String array; a key limit, if any, would come from the
        ''' SecurityKeyArray on a PackageInfo rather than from this slot.
        ''' </summary>
        Private m_securityKeyArrayField() As String

        Private m_securityQuestionField As String

        Private m_typeField As String

        Private m_userNameField As String

        Public Property accountId() As String
            Get
                Return Me.m_accountIdField
            End Get
            Set(ByVal value As String)
                Me.m_accountIdField = value
            End Set
        End Property

        Public Property csrLogin() As String
            Get
                Return Me.m_csrLoginField
            End Get
            Set(ByVal value As String)
                Me.m_csrLoginField = value
            End Set
        End Property

        Public Property csrPassword() As String
            Get
                Return Me.m_csrPasswordField
            End Get
            Set(ByVal value As String)
                Me.m_csrPasswordField = value
            End Set
        End Property

        Public Property emailArray() As String()
            Get
                Return Me.m_emailArrayField
            End Get
            Set(ByVal value As String())
                Me.m_emailArrayField = value
            End Set
        End Property

        Public Property modemArray() As String()
            Get
                Return Me.m_modemArrayField
            End Get
            Set(ByVal value As String())
                Me.m_modemArrayField = value
            End Set
        End Property

        Public Property packageArray() As PackageInfo()
            Get
                Return Me.m_packageArrayField
            End Get
            Set(ByVal value As PackageInfo())
                Me.m_packageArrayField = value
            End Set
        End Property

        Public Property preferedEmailId() As String
            Get
                Return Me.m_preferedEmailIdField
            End Get
            Set(ByVal value As String)
                Me.m_preferedEmailIdField = value
            End Set
        End Property

        Public Property securityAnswer() As String
            Get
                Return Me.m_securityAnswerField
            End Get
            Set(ByVal value As String)
                Me.m_securityAnswerField = value
            End Set
        End Property

        ''' <summary>
        ''' securityKeyArray returns Nothing until set, so callers check it before reading Length.
        ''' </summary>
        Public Property securityKeyArray() As String()
            Get
                Return Me.m_securityKeyArrayField
            End Get
            Set(ByVal value As String())
                Me.m_securityKeyArrayField = value
            End Set
        End Property

        Public Property securityQuestion() As String
            Get
                Return Me.m_securityQuestionField
            End Get
            Set(ByVal value As String)
                Me.m_securityQuestionField = value
            End Set
        End Property

        Public Property type() As String
            Get
                Return Me.m_typeField
            End Get
            Set(ByVal value As String)
                Me.m_typeField = value
            End Set
        End Property

        Public Property userName() As String
            Get
                Return Me.m_userNameField
            End Get
            Set(ByVal value As String)
                Me.m_userNameField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' ActivateMSSecurityKeyRequest
    ''' </summary>
    <Serializable()>
    Public Class ActivateMSSecurityKeyRequest
        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements DraviVio.CommonEntities.Library.IProviderParameters
        ''' <summary>
        ''' CSRlogin and CSRpassword read m_loginField and m_passwordField. ActivateKeyInfo
        ''' below stores the same fields under the properties login and password.
        ''' </summary>
        Private m_accountIdField As String

        ''' <summary>
        ''' m_loginField and m_passwordField back CSRlogin and CSRpassword, as in
        ''' RemoveWebspaceRequest.
        ''' </summary>
        Private m_loginField As String

        Private m_passwordField As String

        ''' <summary>
        ''' provisioningId uses the "ing" spelling here, matching PackageInfo and EmailInfo rather
        ''' than the provisionId name of the webspace requests.
        ''' </summary>
        Private m_provisioningIdField As String

        Public Property accountId() As String
            Get
                Return Me.m_accountIdField
            End Get
            Set(ByVal value As String)
                Me.m_accountIdField = value
            End Set
        End Property

        ''' <summary>
        ''' CSRlogin returns m_loginField as stored.
        ''' </summary>
        Public Property CSRlogin() As String
            Get
                Return Me.m_loginField
            End Get
            Set(ByVal value As String)
                Me.m_loginField = value
            End Set
        End Property

        Public Property CSRpassword() As String
            Get
                Return Me.m_passwordField
            End Get
            Set(ByVal value As String)
                Me.m_passwordField = value
            End Set
        End Property

        ''' <summary>
        ''' provisioningId returns the stored ID text, or Nothing.
        ''' </summary>
        Public Property provisioningId() As String
            Get
                Return Me.m_provisioningIdField
            End Get
            Set(ByVal value As String)
                Me.m_provisioningIdField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' ActivateMSSecurityKeyResponse
    ''' </summary>
    <Serializable()>
    Public Class ActivateMSSecurityKeyResponse
        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults
    End Class

    ''' <summary>
    ''' GetMSSecurityQAForAccountRequest
    ''' </summary>
    <Serializable()>
    Public Class GetMSSecurityQAForAccountRequest
        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements DraviVio.CommonEntities.Library.IProviderParameters
        ''' <summary>
        ''' The field set matches GetMSContactEmailAddressRequest, but this is a separate type.
        ''' </summary>
        Private m_accountIdField As String

        Private m_csrLoginField As String

        Private m_csrPasswordField As String

        Private m_emailArrayField() As String

        Private m_modemArrayField() As String

        Private m_packageArrayField() As PackageInfo

        ''' <summary>
        ''' securityAnswer and securityQuestion are stored independently.
        ''' </summary>
        Private m_securityAnswerField As String

        Private m_securityQuestionField As String

        Private m_typeField As String

        Private m_userNameField As String

        ''' <summary>
        ''' webspaceArray appears here but not on GetMSSecurityQAForAccountResponse.
        ''' </summary>
        Private m_webspaceArrayField() As String

        Public Property accountId() As String
            Get
                Return Me.m_accountIdField
            End Get
            Set(ByVal value As String)
                Me.m_accountIdField = value
            End Set
        End Property

        Public Property csrLogin() As String
            Get
                Return Me.m_csrLoginField
            End Get
            Set(ByVal value As String)
                Me.m_csrLoginField = value
            End Set
        End Property

        Public Property csrPassword() As String
            Get
                Return Me.m_csrPasswordField
            End Get
            Set(ByVal value As String)
                Me.m_csrPasswordField = value
            End Set
        End Property

        Public Property emailArray() As String()
            Get
                Return Me.m_emailArrayField
            End Get
            Set(ByVal value As String())
                Me.m_emailArrayField = value
            End Set
        End Property

        Public Property modemArray() As String()
            Get
                Return Me.m_modemArrayField
            End Get
            Set(ByVal value As String())
                Me.m_modemArrayField = value
            End Set
        End Property

        Public Property packageArray() As PackageInfo()
            Get
                Return Me.m_packageArrayField
            End Get
            Set(ByVal value As PackageInfo())
                Me.m_packageArrayField = value
            End Set
        End Property

        ''' <summary>
        ''' securityAnswer returns the stored text with its original case and spacing.
        ''' </summary>
        Public Property securityAnswer() As String
            Get
                Return Me.m_securityAnswerField
            End Get
            Set(ByVal value As String)
                Me.m_securityAnswerField = value
            End Set
        End Property

        Public Property securityQuestion() As String
            Get
                Return Me.m_securityQuestionField
            End Get
            Set(ByVal value As String)
                Me.m_securityQuestionField = value
            End Set
        End Property

        Public Property type() As String
            Get
                Return Me.m_typeField
            End Get
            Set(ByVal value As String)
                Me.m_typeField = value
            End Set
        End Property

        Public Property userName() As String
            Get
                Return Me.m_userNameField
            End Get
            Set(ByVal value As String)
                Me.m_userNameField = value
            End Set
        End Property

        ''' <summary>
        ''' webspaceArray returns Nothing until assigned.
        ''' </summary>
        Public Property webspaceArray() As String()
            Get
                Return Me.m_webspaceArrayField
            End Get
            Set(ByVal value As String())
                Me.m_webspaceArrayField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' GetMSSecurityQAForAccountResponse
    ''' </summary>
    <Serializable()>
    Public Class GetMSSecurityQAForAccountResponse
        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults

        ''' <summary>
        ''' The field set matches GetMSContactEmailAddressResponse, but this is a separate type.
        ''' </summary>
        Private m_accountIdField As String

        Private m_csrLoginField As String

        Private m_csrPasswordField As String

        Private m_emailArrayField() As String

        Private m_modemArrayField() As String

        Private m_packageArrayField() As PackageInfo

        ''' <summary>
        ''' preferedEmailId is one of the two slots this response adds over its request.
        ''' </summary>
        Private m_preferedEmailIdField As String

        Private m_securityAnswerField As String

        ''' <summary>
        ''' securityKeyArray is a plain String array, independent of the question and answer fields.
        ''' </summary>
        Private m_securityKeyArrayField() As String

        Private m_securityQuestionField As String

        Private m_typeField As String

        Private m_userNameField As String

        Public Property accountId() As String
            Get
                Return Me.m_accountIdField
            End Get
            Set(ByVal value As String)
                Me.m_accountIdField = value
            End Set
        End Property

        Public Property csrLogin() As String
            Get
                Return Me.m_csrLoginField
            End Get
            Set(ByVal value As String)
                Me.m_csrLoginField = value
            End Set
        End Property

        Public Property csrPassword() As String
            Get
                Return Me.m_csrPasswordField
            End Get
            Set(ByVal value As String)
                Me.m_csrPasswordField = value
            End Set
        End Property

        Public Property emailArray() As String()
            Get
                Return Me.m_emailArrayField
            End Get
            Set(ByVal value As String())
                Me.m_emailArrayField = value
            End Set
        End Property

        Public Property modemArray() As String()
            Get
                Return Me.m_modemArrayField
            End Get
            Set(ByVal value As String())
                Me.m_modemArrayField = value
            End Set
        End Property

        Public Property packageArray() As PackageInfo()
            Get
                Return Me.m_packageArrayField
            End Get
            Set(ByVal value As PackageInfo())
                Me.m_packageArrayField = value
            End Set
        End Property

        Public Property preferedEmailId() As String
            Get
                Return Me.m_preferedEmailIdField
            End Get
            Set(ByVal value As String)
                Me.m_preferedEmailIdField = value
            End Set
        End Property

        Public Property securityAnswer() As String
            Get
                Return Me.m_securityAnswerField
            End Get
            Set(ByVal value As String)
                Me.m_securityAnswerField = value
            End Set
        End Property

        ''' <summary>
        ''' securityKeyArray returns the stored reference, so edits through it change this response.
        ''' </summary>
        Public Property securityKeyArray() As String()
            Get
                Return Me.m_securityKeyArrayField
            End Get
            Set(ByVal value As String())
                Me.m_securityKeyArrayField = value
            End Set
        End Property

        Public Property securityQuestion() As String
            Get
                Return Me.m_securityQuestionField
            End Get
            Set(ByVal value As String)
                Me.m_securityQuestionField = value
            End Set
        End Property

        Public Property type() As String
            Get
                Return Me.m_typeField
            End Get
            Set(ByVal value As String)
                Me.m_typeField = value
            End Set
        End Property

        Public Property userName() As String
            Get
                Return Me.m_userNameField
            End Get
            Set(ByVal value As String)
                Me.m_userNameField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' GetMSSecurityQARequest
    ''' </summary>
    <Serializable()>
    Public Class GetMSSecurityQARequest
        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements DraviVio.CommonEntities.Library.IProviderParameters
        ''' <summary>
        ''' securityQuestionArray is Nothing until set, and the getter returns the stored array
        ''' rather than a copy.
        ''' </summary>
        Private m_csrLoginField As String

        ''' <summary>
        ''' csrLogin and csrPassword here are backed by fields named after them.
        ''' </summary>
        Private m_csrPasswordField As String

        ''' <summary>
        ''' securityQuestionArray holds a list of questions as strings, separate from the single
        ''' securityQuestion slot used by other classes.
        ''' </summary>
        Private m_securityQuestionArrayField() As String

        Public Property csrLogin() As String
            Get
                Return Me.m_csrLoginField
            End Get
            Set(ByVal value As String)
                Me.m_csrLoginField = value
            End Set
        End Property

        Public Property csrPassword() As String
            Get
                Return Me.m_csrPasswordField
            End Get
            Set(ByVal value As String)
                Me.m_csrPasswordField = value
            End Set
        End Property

        ''' <summary>
        ''' securityQuestionArray returns Nothing until set, so callers test it before looping.
        ''' </summary>
        Public Property securityQuestionArray() As String()
            Get
                Return Me.m_securityQuestionArrayField
            End Get
            Set(ByVal value As String())
                Me.m_securityQuestionArrayField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' GetMSSecurityQAResponse
    ''' </summary>
    <Serializable()>
    Public Class GetMSSecurityQAResponse
        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults

        ''' <summary>
        ''' This response has the same three fields as its request, stored separately.
        ''' </summary>
        Private m_csrLoginField As String

        ''' <summary>
        ''' csrLogin and csrPassword on the response are separate slots from those on the request.
        ''' </summary>
        Private m_csrPasswordField As String

        ''' <summary>
        ''' securityQuestionArray on the response starts as Nothing.
        ''' </summary>
        Private m_securityQuestionArrayField() As String

        Public Property csrLogin() As String
            Get
                Return Me.m_csrLoginField
            End Get
            Set(ByVal value As String)
                Me.m_csrLoginField = value
            End Set
        End Property

        Public Property csrPassword() As String
            Get
                Return Me.m_csrPasswordField
            End Get
            Set(ByVal value As String)
                Me.m_csrPasswordField = value
            End Set
        End Property

        ''' <summary>
        ''' securityQuestionArray returns the stored array itself, not a copy.
        ''' </summary>
        Public Property securityQuestionArray() As String()
            Get
                Return Me.m_securityQuestionArrayField
            End Get
            Set(ByVal value As String())
                Me.m_securityQuestionArrayField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' This class has the same four fields as ActivateMSSecurityKeyRequest, exposed as login
    ''' and password instead of CSRlogin and CSRpassword.
    ''' </summary>
    Public Class ActivateKeyInfo
        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements DraviVio.CommonEntities.Library.IProviderParameters
        ''' <summary>
        ''' accountId and provisioningId match the fields of ActivateMSSecurityKeyRequest.
        ''' </summary>
        Private m_accountIdField As String

        ''' <summary>
        ''' m_loginField backs login directly here, where ActivateMSSecurityKeyRequest exposes the
        ''' same field as CSRlogin.
        ''' </summary>
        Private m_loginField As String

        Private m_passwordField As String

        Private m_provisioningIdField As String

        Public Property accountId() As String
            Get
                Return Me.m_accountIdField
            End Get
            Set(ByVal value As String)
                Me.m_accountIdField = value
            End Set
        End Property

        ''' <summary>
        ''' login returns m_loginField as stored.
        ''' </summary>
        Public Property login() As String
            Get
                Return Me.m_loginField
            End Get
            Set(ByVal value As String)
                Me.m_loginField = value
            End Set
        End Property

        Public Property password() As String
            Get
                Return Me.m_passwordField
            End Get
            Set(ByVal value As String)
                Me.m_passwordField = value
            End Set
        End Property

        ''' <summary>
        ''' provisioningId returns the stored ID text.
        ''' </summary>
        Public Property provisioningId() As String
            Get
                Return Me.m_provisioningIdField
            End Get
            Set(ByVal value As String)
                Me.m_provisioningIdField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Class for forgot msPassword methods
    ''' </summary>
    <Serializable()>
    Public Class forgotMSPasswordRequest
        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements DraviVio.CommonEntities.Library.IProviderParameters

        ''' <summary>
        ''' MSContactEmail reads m_ContactEmailField, so the serialized field name lacks the MS
        ''' prefix that the property has.
        ''' </summary>
        Private m_ContactEmailField As String
        ''' <summary>
        ''' MSContactEmail has no access modifier and is therefore Public, the same as the other
        ''' properties of this class.
        ''' </summary>
        Property MSContactEmail() As String
            Get
                ' Returns the stored contact email, or Nothing if unset, with no format check.
                Return m_ContactEmailField
            End Get
            Set(ByVal value As String)
                m_ContactEmailField = value
            End Set
        End Property

        ''' <summary>
        ''' m_CSRLoginField backs CSRLogin.
        ''' </summary>
        Private m_CSRLoginField As String
        ''' <summary>
        ''' CSRLogin with a capital L is, to VB, the same name as CSRlogin on RemoveWebspaceRequest
        ''' and csrLogin elsewhere, but a serializer that writes property names keeps each spelling.
        ''' </summary>
        Property CSRLogin() As String
            Get
                Return m_CSRLoginField
            End Get
            Set(ByVal value As String)
                m_CSRLoginField = value
            End Set
        End Property

        Private m_CSRPasswordField As String
        ''' <summary>
        ''' CSRPassword returns m_CSRPasswordField unchanged.
        ''' </summary>
        Property CSRPassword() As String
            Get
                Return m_CSRPasswordField
            End Get
            Set(ByVal value As String)
                m_CSRPasswordField = value
            End Set
        End Property

        Private m_AccountIDField As String
        ''' <summary>
        ''' AccountID is stored apart from the contact email, with no rule linking the two.
        ''' </summary>
        Property AccountID() As String
            Get
                Return m_AccountIDField
            End Get
            Set(ByVal value As String)
                m_AccountIDField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Response object that everyone uses
    ''' </summary>
    <Serializable()>
    Public Class forgotMSPasswordResponse
        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults

    End Class

    ''' <summary>
    ''' ComplexType for accountInfo
    ''' </summary>
    <Serializable()>
    Public Class AccountInfo

        ''' <summary>
        ''' This is a standalone data type with its own Serializable attribute, since attributes
        ''' do not flow down from the enclosing class. errorText and status are stored as given,
        ''' and neither is derived from the other.
        ''' </summary>
        Private m_accountIdField As String

        ''' <summary>
        ''' emailArray starts as Nothing rather than an empty array.
        ''' </summary>
        Private m_emailArrayField As String()

        ''' <summary>
        ''' errorText is free text, Nothing until set.
        ''' </summary>
        Private m_errorTextField As String

        ''' <summary>
        ''' login and password are plain names here, with no csr prefix.
        ''' </summary>
        Private m_loginField As String

        Private m_modemArrayField() As String

        ''' <summary>
        ''' packageArray holds PackageInfo objects, Nothing until set.
        ''' </summary>
        Private m_packageArrayField() As PackageInfo

        Private m_passwordField As String

        ''' <summary>
        ''' status is a String here, whereas AuthenticateMsExResponse keeps accountStatus as an
        ''' Integer.
        ''' </summary>
        Private m_statusField As String

        Private m_typeField As String

        Private m_userNameField As String

        Public Property accountId() As String
            Get
                Return Me.m_accountIdField
            End Get
            Set(ByVal value As String)
                Me.m_accountIdField = value
            End Set
        End Property

        Public Property emailArray() As String()
            Get
                Return Me.m_emailArrayField
            End Get
            Set(ByVal value As String())
                Me.m_emailArrayField = value
            End Set
        End Property

        ''' <summary>
        ''' errorText returns the stored message verbatim.
        ''' </summary>
        Public Property errorText() As String
            Get
                Return Me.m_errorTextField
            End Get
            Set(ByVal value As String)
                Me.m_errorTextField = value
            End Set
        End Property

        Public Property login() As String
            Get
                Return Me.m_loginField
            End Get
            Set(ByVal value As String)
                Me.m_loginField = value
            End Set
        End Property

        Public Property modemArray() As String()
            Get
                Return Me.m_modemArrayField
            End Get
            Set(ByVal value As String())
                Me.m_modemArrayField = value
            End Set
        End Property

        Public Property packageArray() As PackageInfo()
            Get
                Return Me.m_packageArrayField
            End Get
            Set(ByVal value As PackageInfo())
                Me.m_packageArrayField = value
            End Set
        End Property

        Public Property password() As String
            Get
                Return Me.m_passwordField
            End Get
            Set(ByVal value As String)
                Me.m_passwordField = value
            End Set
        End Property

        ''' <summary>
        ''' status returns the stored text; no numeric meaning is parsed from it.
        ''' </summary>
        Public Property status() As String
            Get
                Return Me.m_statusField
            End Get
            Set(ByVal value As String)
                Me.m_statusField = value
            End Set
        End Property

        Public Property type() As String
            Get
                Return Me.m_typeField
            End Get
            Set(ByVal value As String)
                Me.m_typeField = value
            End Set
        End Property

        Public Property userName() As String
            Get
                Return Me.m_userNameField
            End Get
            Set(ByVal value As String)
                Me.m_userNameField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' ComplexType for PackageInfo
    ''' </summary>
    <Serializable()>
    Public Class PackageInfo
        ''' <summary>
        ''' This is the element type of the packageArray and families arrays across this file.
        ''' Serializing any of those requests or responses also serializes these objects, their
        ''' EmailInfo entries and their SecurityKeyArray, so all three must keep their own
        ''' Serializable attribute.
        ''' </summary>
        Private m_descriptionField As String

        ''' <summary>
        ''' emails holds EmailInfo objects and starts as Nothing.
        ''' </summary>
        Private m_emailsField As EmailInfo()

        Private m_provisioningIdField As String

        ''' <summary>
        ''' status is a String here, while PackageDetailInfo uses a Boolean pendingStatus.
        ''' </summary>
        Private m_statusField As String

        Private m_typeField As String

        ''' <summary>
        ''' webspace is a single String on a package, unlike the webspaceArray String arrays on the
        ''' requests.
        ''' </summary>
        Private m_webspaceField As String

        ''' <summary>
        ''' securityKeysArray is Nothing until it is assigned. Reading KeysArray or
        ''' MaxKeysAllowed through it before then throws NullReferenceException.
        ''' </summary>
        Private m_securityKeysField As SecurityKeyArray

        ''' <summary>
        ''' MaxEmailsAllowed reads m_emailsAllowedField and defaults to 0. Nothing here compares
        ''' it with the length of emails, so 1 allowed with 3 entries in emails is accepted.
        ''' </summary>
        Private m_emailsAllowedField As Integer

        Public Property description() As String
            Get
                Return Me.m_descriptionField
            End Get
            Set(ByVal value As String)
                Me.m_descriptionField = value
            End Set
        End Property

        ''' <summary>
        ''' emails returns the stored array itself; editing an EmailInfo in it edits this package.
        ''' </summary>
        Public Property emails() As EmailInfo()
            Get
                Return Me.m_emailsField
            End Get
            Set(ByVal value As EmailInfo())
                Me.m_emailsField = value
            End Set
        End Property

        Public Property provisioningId() As String
            Get
                Return Me.m_provisioningIdField
            End Get
            Set(ByVal value As String)
                Me.m_provisioningIdField = value
            End Set
        End Property

        ''' <summary>
        ''' status returns the stored text as given.
        ''' </summary>
        Public Property status() As String
            Get
                Return Me.m_statusField
            End Get
            Set(ByVal value As String)
                Me.m_statusField = value
            End Set
        End Property

        Public Property type() As String
            Get
                Return Me.m_typeField
            End Get
            Set(ByVal value As String)
                Me.m_typeField = value
            End Set
        End Property

        Public Property webspace() As String
            Get
                Return Me.m_webspaceField
            End Get
            Set(ByVal value As String)
                Me.m_webspaceField = value
            End Set
        End Property

        ''' <summary>
        ''' securityKeysArray is backed by m_securityKeysField and typed SecurityKeyArray, so the
        ''' property, field and type names all differ.
        ''' </summary>
        Public Property securityKeysArray() As SecurityKeyArray
            Get
                Return Me.m_securityKeysField
            End Get
            Set(ByVal value As SecurityKeyArray)
                Me.m_securityKeysField = value
            End Set
        End Property

        ''' <summary>
        ''' MaxEmailsAllowed returns the stored limit, 0 until set.
        ''' </summary>
        Public Property MaxEmailsAllowed() As Integer
            Get
                Return Me.m_emailsAllowedField
            End Get
            Set(ByVal value As Integer)
                Me.m_emailsAllowedField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' ComplexType for Security Keys in PackageInfo
    ''' </summary>
    <Serializable()>
    Public Class SecurityKeyArray
        ''' <summary>
        ''' This pairs a string array with a limit. MaxKeysAllowed is not enforced against
        ''' KeysArray, so a limit of 2 with 3 keys is stored as given.
        ''' </summary>
        Private m_KeysArray As String()
        ''' <summary>
        ''' m_KeysAllowed backs MaxKeysAllowed and defaults to 0.
        ''' </summary>
        Private m_KeysAllowed As Integer

        ''' <summary>
        ''' MaxKeysAllowed accepts any Integer, negatives included.
        ''' </summary>
        Public Property MaxKeysAllowed() As Integer
            Get
                Return Me.m_KeysAllowed
            End Get
            Set(ByVal value As Integer)
                Me.m_KeysAllowed = value
            End Set
        End Property

        ''' <summary>
        ''' KeysArray returns the stored array itself, so setting KeysArray(0) through it changes
        ''' this object.
        ''' </summary>
        Public Property KeysArray() As String()
            Get
                Return Me.m_KeysArray
            End Get
            Set(ByVal value As String())
                ' The setter keeps the caller's array reference rather than copying it.
                Me.m_KeysArray = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' ComplexType for EmailInfo in packageInfo
    ''' </summary>
    <Serializable()>
    Public Class EmailInfo

        ''' <summary>
        ''' HOHStatus is stored in m_hOHStatusField. The two spellings differ in case, and
        ''' binary serialization writes the field spelling.
        ''' </summary>
        Private m_hOHStatusField As String

        ''' <summary>
        ''' domain is stored separately from userName; nothing joins them into an address.
        ''' </summary>
        Private m_domainField As String

        ''' <summary>
        ''' provisioningId is text, so "01" and "1" are different IDs.
        ''' </summary>
        Private m_provisioningIdField As String

        ''' <summary>
        ''' status is free text, Nothing until set.
        ''' </summary>
        Private m_statusField As String

        ''' <summary>
        ''' userName is stored as given, case included.
        ''' </summary>
        Private m_userNameField As String

        ''' <summary>
        ''' HOHStatus returns the stored status text unchanged.
        ''' </summary>
        Public Property HOHStatus() As String
            Get
                Return Me.m_hOHStatusField
            End Get
            Set(ByVal value As String)
                Me.m_hOHStatusField = value
            End Set
        End Property

        Public Property domain() As String
            Get
                Return Me.m_domainField
            End Get
            Set(ByVal value As String)
                Me.m_domainField = value
            End Set
        End Property

        Public Property provisioningId() As String
            Get
                Return Me.m_provisioningIdField
            End Get
            Set(ByVal value As String)
                Me.m_provisioningIdField = value
            End Set
        End Property

        ''' <summary>
        ''' status returns the stored text or Nothing.
        ''' </summary>
        Public Property status() As String
            Get
                Return Me.m_statusField
            End Get
            Set(ByVal value As String)
                Me.m_statusField = value
            End Set
        End Property

        Public Property userName() As String
            Get
                Return Me.m_userNameField
            End Get
            Set(ByVal value As String)
                Me.m_userNameField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Requires a CSR Login to tie to get Account Info
    ''' </summary>
    <Serializable()>
    Public Class GetSignInDataRequest

        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements DraviVio.CommonEntities.Library.IProviderParameters

        ''' <summary>
        ''' This class has the same four fields, with the same field names, as
        ''' AuthenticateRequest. It is a separate type, though, so binary data written for one
        ''' does not deserialize as the other.
        ''' </summary>
        Private m_AuthenticateLogin As String
        ''' <summary>
        ''' csrLogin has no access modifier and so is Public.
        ''' </summary>
        Property csrLogin() As String
            Get
                Return m_AuthenticateLogin
            End Get
            Set(ByVal value As String)
                m_AuthenticateLogin = value
            End Set
        End Property

        Private m_AuthenticatePassword As String
        ''' <summary>
        ''' csrPassword returns m_AuthenticatePassword, Nothing until set.
        ''' </summary>
        Property csrPassword() As String
            Get
                Return m_AuthenticatePassword
            End Get
            Set(ByVal value As String)
                m_AuthenticatePassword = value
            End Set
        End Property

        'Getters/Setters for Unused
        Private m_Login As String
        ''' <summary>
        ''' Login writes m_Login, separate from m_AuthenticateLogin behind csrLogin.
        ''' </summary>
        Property Login() As String
            Get
                Return m_Login
            End Get
            Set(ByVal value As String)
                m_Login = value
            End Set
        End Property

        Private m_Password As String
        Property Password() As String
            Get
                Return m_Password
            End Get
            Set(ByVal value As String)
                m_Password = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Response object that everyone uses
    ''' </summary>
    <Serializable()>
    Public Class GetSignInDataResponse
        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults


        ''' <summary>
        ''' Every slot in this response is Nothing until the caller fills it, so consumers check
        ''' each one before use. Each type held here must be Serializable, or serializing this
        ''' response fails.
        ''' </summary>
        Private m_AuthenticateResponse As AuthenticateResponse
        ''' <summary>
        ''' Each slot holds a whole response object with its own ProviderResults state, separate
        ''' from the result state of this outer response.
        ''' </summary>
        Property MSAuthenticateResponse() As AuthenticateResponse
            Get
                Return m_AuthenticateResponse
            End Get
            Set(ByVal value As AuthenticateResponse)
                m_AuthenticateResponse = value
            End Set
        End Property


        ''' <summary>
        ''' MSAuthenticateMsExResponse holds the larger account profile response, Nothing until a
        ''' caller assigns it.
        ''' </summary>
        Private m_AuthenticateMsExResponse As AuthenticateMsExResponse
        Property MSAuthenticateMsExResponse() As AuthenticateMsExResponse
            Get
                Return m_AuthenticateMsExResponse
            End Get
            Set(ByVal value As AuthenticateMsExResponse)
                m_AuthenticateMsExResponse = value
            End Set
        End Property

        ''' <summary>
        ''' MSGetMSSecurityQAResponse holds the question-list response.
        ''' </summary>
        Private m_GetMSSecurityQAResponse As GetMSSecurityQAResponse
        Property MSGetMSSecurityQAResponse() As GetMSSecurityQAResponse
            Get
                Return m_GetMSSecurityQAResponse
            End Get
            Set(ByVal value As GetMSSecurityQAResponse)
                m_GetMSSecurityQAResponse = value
            End Set
        End Property

        ''' <summary>
        ''' MSGetMSSecurityQAForAccountResponse is a different type from MSGetMSSecurityQAResponse
        ''' and carries account data as well as the question fields.
        ''' </summary>
        Private m_GetMSSecurityQAForAccountResponse As GetMSSecurityQAForAccountResponse
        Property MSGetMSSecurityQAForAccountResponse() As GetMSSecurityQAForAccountResponse
            Get
                Return m_GetMSSecurityQAForAccountResponse
            End Get
            Set(ByVal value As GetMSSecurityQAForAccountResponse)
                m_GetMSSecurityQAForAccountResponse = value
            End Set
        End Property

        Private m_GetMSContactEmailAddressResponse As GetMSContactEmailAddressResponse
        ''' <summary>
        ''' MSGetMSContactEmailAddressResponse returns Nothing until set.
        ''' </summary>
        Property MSGetMSContactEmailAddressResponse() As GetMSContactEmailAddressResponse
            Get
                Return m_GetMSContactEmailAddressResponse
            End Get
            Set(ByVal value As GetMSContactEmailAddressResponse)
                m_GetMSContactEmailAddressResponse = value
            End Set
        End Property

        Private m_GetMSWebspaceSummaryResponse As GetMSWebspaceSummaryResponse
        ''' <summary>
        ''' MSGetMSWebspaceSummaryResponse holds the webspace summary response.
        ''' </summary>
        Property MSGetMSWebspaceSummaryResponse() As GetMSWebspaceSummaryResponse
            Get
                Return m_GetMSWebspaceSummaryResponse
            End Get
            Set(ByVal value As GetMSWebspaceSummaryResponse)
                m_GetMSWebspaceSummaryResponse = value
            End Set
        End Property

        Private m_GetEmailAddressListForLoginResponse As GetEmailAddressListForLoginResponse
        ''' <summary>
        ''' MSGetEmailAddressListForLoginResponse holds a response whose families array may itself
        ''' be Nothing.
        ''' </summary>
        Property MSGetEmailAddressListForLoginResponse() As GetEmailAddressListForLoginResponse
            Get
                Return m_GetEmailAddressListForLoginResponse
            End Get
            Set(ByVal value As GetEmailAddressListForLoginResponse)
                m_GetEmailAddressListForLoginResponse = value
            End Set
        End Property

        Private m_GetMSBillingSystemLinkResponse As GetMSBillingSystemLinkResponse
        ''' <summary>
        ''' MSGetMSBillingSystemLinkResponse holds the billing link response.
        ''' </summary>
        Property MSGetMSBillingSystemLinkResponse() As GetMSBillingSystemLinkResponse
            Get
                Return m_GetMSBillingSystemLinkResponse
            End Get
            Set(ByVal value As GetMSBillingSystemLinkResponse)
                m_GetMSBillingSystemLinkResponse = value
            End Set
        End Property

        Private m_GetMSSecurityKeysResponse As GetMSSecurityKeysResponse
        ''' <summary>
        ''' MSGetMSSecurityKeysResponse shares its type with the slot below.
        ''' </summary>
        Property MSGetMSSecurityKeysResponse() As GetMSSecurityKeysResponse
            Get
                Return m_GetMSSecurityKeysResponse
            End Get
            Set(ByVal value As GetMSSecurityKeysResponse)
                m_GetMSSecurityKeysResponse = value
            End Set
        End Property

        ''' <summary>
        ''' This slot holds the same type as MSGetMSSecurityKeysResponse. The two results can be
        ''' told apart only by which property is read.
        ''' </summary>
        Private m_GetMSMaxSecurityKeysAllowedResponse As GetMSSecurityKeysResponse
        Property MSGetMSMaxSecurityKeysAllowedResponse() As GetMSSecurityKeysResponse
            Get
                Return m_GetMSMaxSecurityKeysAllowedResponse
            End Get
            Set(ByVal value As GetMSSecurityKeysResponse)
                m_GetMSMaxSecurityKeysAllowedResponse = value
            End Set
        End Property

        'EBS Methods
        Private m_GetEBSGetAccountsResponseCSG As EntityEBSServices.GetAccountsResponseCSG
        ''' <summary>
        ''' These slots hold nested types of EntityEBSServices, so serializing this response
        ''' also depends on those types being Serializable.
        ''' </summary>
        Property EBSGetAccountsResponseCSG() As EntityEBSServices.GetAccountsResponseCSG
            Get
                Return m_GetEBSGetAccountsResponseCSG
            End Get
            Set(ByVal value As EntityEBSServices.GetAccountsResponseCSG)
                m_GetEBSGetAccountsResponseCSG = value
            End Set
        End Property

        ''' <summary>
        ''' EAICustomerStatementsResponse carries an EAI prefix while its neighbours use EBS, though
        ''' its type also comes from EntityEBSServices.
        ''' </summary>
        Private m_CustomerStatementsResponse As EntityEBSServices.GetCustomerStatementsResponse
        Property EAICustomerStatementsResponse() As EntityEBSServices.GetCustomerStatementsResponse
            Get
                Return m_CustomerStatementsResponse
            End Get
            Set(ByVal value As EntityEBSServices.GetCustomerStatementsResponse)
                m_CustomerStatementsResponse = value
            End Set
        End Property

        ''' <summary>
        ''' EBSAccountStatementsAllResponseCSG and EBSGetAccountStatementsAllResponseICOMS hold two
        ''' different EntityEBSServices types, so they are filled separately.
        ''' </summary>
        Private m_GetAccountStatementsAllResponseCSG As EntityEBSServices.GetAccountStatementsAllResponseCSG
        Property EBSAccountStatementsAllResponseCSG() As EntityEBSServices.GetAccountStatementsAllResponseCSG
            Get
                Return m_GetAccountStatementsAllResponseCSG
            End Get
            Set(ByVal value As EntityEBSServices.GetAccountStatementsAllResponseCSG)
                m_GetAccountStatementsAllResponseCSG = value
            End Set
        End Property

        ''' <summary>
        ''' EBSGetAccountStatementsAllResponseICOMS returns Nothing until set.
        ''' </summary>
        Private m_GetAccountStatementsAllResponseICOMS As EntityEBSServices.GetAccountStatementsAllResponseICOMS
        Property EBSGetAccountStatementsAllResponseICOMS() As EntityEBSServices.GetAccountStatementsAllResponseICOMS
            Get
                Return m_GetAccountStatementsAllResponseICOMS
            End Get
            Set(ByVal value As EntityEBSServices.GetAccountStatementsAllResponseICOMS)
                m_GetAccountStatementsAllResponseICOMS = value
            End Set
        End Property

        ''' <summary>
        ''' EBSGetServiceabilityResponse returns Nothing until set.
        ''' </summary>
        Private m_GetEBSGetServiceabilityResponse As EntityEBSServices.GetServiceabilityResponse
        Property EBSGetServiceabilityResponse() As EntityEBSServices.GetServiceabilityResponse
            Get
                Return m_GetEBSGetServiceabilityResponse
            End Get
            Set(ByVal value As EntityEBSServices.GetServiceabilityResponse)
                m_GetEBSGetServiceabilityResponse = value
            End Set
        End Property


    End Class

    ''' <summary>
    ''' ChangeWebSpacePasswordRequest
    ''' </summary>
    <Serializable()>
    Public Class ChangeWebSpacePasswordRequest
        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements DraviVio.CommonEntities.Library.IProviderParameters

        ''' <summary>
        ''' This class has the same fields and property names as CreateWebspaceRequest, but as a
        ''' separate type, so a change to one is not shared with the other.
        ''' </summary>
        Private m_accountIdField As String

        ''' <summary>
        ''' m_loginField backs login, the same mapping as CreateWebspaceRequest.
        ''' </summary>
        Private m_loginField As String

        Private m_passwordField As String

        Private m_provisionIdField As String

        Private m_webspaceLoginField As String

        Private m_webspacePasswordField As String

        Public Property accountId() As String
            Get
                Return Me.m_accountIdField
            End Get
            Set(ByVal value As String)
                Me.m_accountIdField = value
            End Set
        End Property

        ''' <summary>
        ''' login returns m_loginField as stored.
        ''' </summary>
        Public Property login() As String
            Get
                Return Me.m_loginField
            End Get
            Set(ByVal value As String)
                Me.m_loginField = value
            End Set
        End Property

        Public Property password() As String
            Get
                Return Me.m_passwordField
            End Get
            Set(ByVal value As String)
                Me.m_passwordField = value
            End Set
        End Property

        Public Property provisionId() As String
            Get
                Return Me.m_provisionIdField
            End Get
            Set(ByVal value As String)
                Me.m_provisionIdField = value
            End Set
        End Property

        ''' <summary>
        ''' webspaceLogin is separate from login.
        ''' </summary>
        Public Property webspaceLogin() As String
            Get
                Return Me.m_webspaceLoginField
            End Get
            Set(ByVal value As String)
                Me.m_webspaceLoginField = value
            End Set
        End Property

        Public Property webspacePassword() As String
            Get
                Return Me.m_webspacePasswordField
            End Get
            Set(ByVal value As String)
                Me.m_webspacePasswordField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Requires a CSR Login to tie to get Account Info
    ''' </summary>
    <Serializable()>
    Public Class AuthenticateLoginSecretQARequest
        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements DraviVio.CommonEntities.Library.IProviderParameters

        ''' <summary>
        ''' LoginID, SecurityQuestion and SecurityAnswer start with a capital letter while
        ''' csrLogin does not. A serializer that writes property names keeps each spelling as
        ''' declared.
        ''' </summary>
        Private m_loginIDField As String

        ''' <summary>
        ''' m_securityQuestionField and m_securityAnswerField back properties with capitalised
        ''' names.
        ''' </summary>
        Private m_securityQuestionField As String

        Private m_securityAnswerField As String

        ''' <summary>
        ''' m_csrLogin has no Field suffix, unlike the other fields in this class.
        ''' </summary>
        Private m_csrLogin As String

        Private m_csrPassword As String

        ''' <summary>
        ''' csrLogin returns m_csrLogin, Nothing until set.
        ''' </summary>
        Public Property csrLogin() As String
            Get
                Return Me.m_csrLogin
            End Get
            Set(ByVal value As String)
                Me.m_csrLogin = value
            End Set
        End Property

        Public Property csrPassword() As String
            Get
                Return Me.m_csrPassword
            End Get
            Set(ByVal value As String)
                Me.m_csrPassword = value
            End Set
        End Property

        ''' <summary>
        ''' LoginID is the login being checked, stored apart from csrLogin.
        ''' </summary>
        Public Property LoginID() As String
            Get
                Return Me.m_loginIDField
            End Get
            Set(ByVal value As String)
                Me.m_loginIDField = value
            End Set
        End Property

        Public Property SecurityQuestion() As String
            Get
                Return Me.m_securityQuestionField
            End Get
            Set(ByVal value As String)
                Me.m_securityQuestionField = value
            End Set
        End Property

        ''' <summary>
        ''' SecurityAnswer returns the stored answer with its case and spacing unchanged.
        ''' </summary>
        Public Property SecurityAnswer() As String
            Get
                Return Me.m_securityAnswerField
            End Get
            Set(ByVal value As String)
                Me.m_securityAnswerField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Response object that everyone uses
    ''' </summary>
    <Serializable()>
    Public Class AuthenticateLoginSecretQAResponse
        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults

        ''' <summary>
        ''' This response carries the name and address fields of AuthenticateMsExResponse,
        ''' without the contact email, secret fields, flags or package data.
        ''' </summary>
        Private m_accountNumberField As String

        ''' <summary>
        ''' accountType and the other strings are stored as given.
        ''' </summary>
        Private m_accountTypeField As String

        Private m_address1Field As String

        Private m_address2Field As String

        Private m_cityField As String

        Private m_companyField As String

        Private m_firstNameField As String

        Private m_lastNameField As String

        Private m_phoneNumberField As String

        ''' <summary>
        ''' m_stateField backs StateInitials, as in AuthenticateMsExResponse.
        ''' </summary>
        Private m_stateField As String

        Private m_zipCodeField As String


        'Additional Variables 
        Private m_blnStateField As Boolean
        Private m_StatusTextField As String


        ''' <summary>
        ''' accountNumber returns text, so leading zeros are kept.
        ''' </summary>
        Public Property accountNumber() As String
            Get
                Return Me.m_accountNumberField
            End Get
            Set(ByVal value As String)
                Me.m_accountNumberField = value
            End Set
        End Property

        Public Property accountType() As String
            Get
                Return Me.m_accountTypeField
            End Get
            Set(ByVal value As String)
                Me.m_accountTypeField = value
            End Set
        End Property

        Public Property address1() As String
            Get
                Return Me.m_address1Field
            End Get
            Set(ByVal value As String)
                Me.m_address1Field = value
            End Set
        End Property

        Public Property address2() As String
            Get
                Return Me.m_address2Field
            End Get
            Set(ByVal value As String)
                Me.m_address2Field = value
            End Set
        End Property

        Public Property city() As String
            Get
                Return Me.m_cityField
            End Get
            Set(ByVal value As String)
                Me.m_cityField = value
            End Set
        End Property

        Public Property company() As String
            Get
                Return Me.m_companyField
            End Get
            Set(ByVal value As String)
                Me.m_companyField = value
            End Set
        End Property

        Public Property firstName() As String
            Get
                Return Me.m_firstNameField
            End Get
            Set(ByVal value As String)
                Me.m_firstNameField = value
            End Set
        End Property

        Public Property lastName() As String
            Get
                Return Me.m_lastNameField
            End Get
            Set(ByVal value As String)
                Me.m_lastNameField = value
            End Set
        End Property

        Public Property phoneNumber() As String
            Get
                Return Me.m_phoneNumberField
            End Get
            Set(ByVal value As String)
                Me.m_phoneNumberField = value
            End Set
        End Property

        ''' <summary>
        ''' StateInitials returns m_stateField with no length check.
        ''' </summary>
        Public Property StateInitials() As String
            Get
                Return Me.m_stateField
            End Get
            Set(ByVal value As String)
                Me.m_stateField = value
            End Set
        End Property

        Public Property zipCode() As String
            Get
                Return Me.m_zipCodeField
            End Get
            Set(ByVal value As String)
                Me.m_zipCodeField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' GetEncryptStringRequest
    ''' </summary>
    <Serializable()>
    Public Class GetEncryptStringRequest
        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements DraviVio.CommonEntities.Library.IProviderParameters

        ''' <summary>
        ''' m_accountNumber backs AccountNumber; VB does not distinguish them by case.
        ''' </summary>
        Private m_accountNumber As String
        Property AccountNumber() As String
            Get
                Return m_accountNumber
            End Get
            Set(ByVal value As String)
                m_accountNumber = value
            End Set
        End Property

        ''' <summary>
        ''' AuditUser is stored as given, Nothing until set.
        ''' </summary>
        Private m_auditUser As String
        Property AuditUser() As String
            Get
                Return m_auditUser
            End Get
            Set(ByVal value As String)
                m_auditUser = value
            End Set
        End Property

        ''' <summary>
        ''' UserName is stored apart from AuditUser.
        ''' </summary>
        Private m_UserName As String
        Property UserName() As String
            Get
                Return m_UserName
            End Get
            Set(ByVal value As String)
                m_UserName = value
            End Set
        End Property


    End Class

    ''' <summary>
    ''' GetEncryptStringResponse
    ''' </summary>
    <Serializable()>
    Public Class GetEncryptStringResponse
        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults

        ''' <summary>
        ''' AuthString is stored as returned, and nothing here checks it against Status or
        ''' ReturnCode.
        ''' </summary>
        Private m_authString As String
        Property AuthString() As String
            Get
                Return m_authString
            End Get
            Set(ByVal value As String)
                m_authString = value
            End Set
        End Property

        ''' <summary>
        ''' Status is free text, independent of ReturnCode.
        ''' </summary>
        Private m_status As String
        Property Status() As String
            Get
                Return m_status
            End Get
            Set(ByVal value As String)
                m_status = value
            End Set
        End Property

        ''' <summary>
        ''' ReturnCode here is an Integer that defaults to 0, so a response that was never
        ''' filled reports 0. GetLoginResponse below uses a String for its ReturnCode.
        ''' </summary>
        Private m_returnCode As Integer
        Property ReturnCode() As Integer
            Get
                Return m_returnCode
            End Get
            Set(ByVal value As Integer)
                ' The setter accepts any Integer, including negatives.
                m_returnCode = value
            End Set
        End Property

        ''' <summary>
        ''' RoundTrip defaults to 0 until it is set.
        ''' </summary>
        Private m_roundTrip As Decimal
        ''' <summary>
        ''' Decimal keeps a value such as 0.1 exactly, where a Double would hold a binary
        ''' approximation.
        ''' </summary>
        Property RoundTrip() As Decimal
            Get
                Return m_roundTrip
            End Get
            Set(ByVal value As Decimal)
                m_roundTrip = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' eSPT Forgot msUserName or Forgot msPassword
    ''' </summary>
    <Serializable()>
    Public Class GetLoginRequest


        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements DraviVio.CommonEntities.Library.IProviderParameters

        ''' <summary>
        ''' method is free text. Nothing here limits it to the two flows named, and any check on
        ''' it is a string comparison.
        ''' </summary>
        Private m_method As String  ' Forgot msUserNaame or Forgot msPassword  - Yeah we need this so we don't over code so we can alert them CSRs are full of idiots
        ''' <summary>
        ''' method has no access modifier and so is Public.
        ''' </summary>
        Property method() As String
            Get
                Return m_method
            End Get
            Set(ByVal value As String)
                m_method = value
            End Set
        End Property

        ''' <summary>
        ''' getAnswer is a String, so "True", "true" and "False" all pass through unchanged.
        ''' Nothing here converts it to Boolean.
        ''' </summary>
        Private m_getanswer As String
        Property getAnswer() As String
            Get
                Return m_getanswer
            End Get
            Set(ByVal value As String)
                ' Comparisons such as getAnswer = "True" are case-sensitive under VB's default
                ' Option Compare Binary, so "true" would not match.
                m_getanswer = value   ' True or False... needed for legacy calls
            End Set
        End Property

        ''' <summary>
        ''' The brackets escape the identifier, and callers still read and set this property as
        ''' System.
        ''' </summary>
        Private m_system As String
        Property [System]() As String
            Get
                ' Inside this class the name System binds to this property first, so new code here
                ' that needs the System namespace writes Global.System.
                Return m_system
            End Get
            Set(ByVal value As String)
                m_system = value      ' is MyAccount or eSPT or the Sol Center and needs to be captured so we can post back to those apps.
            End Set
        End Property

        Private m_accountnumber As String
        ''' <summary>
        ''' AccountNumber returns m_accountnumber; VB treats the differing case as one name.
        ''' </summary>
        Property AccountNumber() As String
            Get
                Return m_accountnumber
            End Get
            Set(ByVal value As String)
                m_accountnumber = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' GetLoginResponse
    ''' </summary>
    <Serializable()>
    Public Class GetLoginResponse

        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults

        ''' <summary>
        ''' m_accountnumber backs AccountNumber; binary serialization writes the lower-case field
        ''' name.
        ''' </summary>
        Private m_accountnumber As String
        Private m_returnCode As String       ' Yes, it's a "pass" thing
        Private m_returnString As String    ' Yes, It's a "Failed" thing
        ''' <summary>
        ''' m_userName backs UserName.
        ''' </summary>
        Private m_userName As String
        ''' <summary>
        ''' m_contactEmail backs ContactEmail.
        ''' </summary>
        Private m_contactEmail As String
        ''' <summary>
        ''' m_secQuestion backs SecretQuestion, so the stored field name differs from the property
        ''' name.
        ''' </summary>
        Private m_secQuestion As String
        ''' <summary>
        ''' m_secAnswer backs SecretAnswer.
        ''' </summary>
        Private m_secAnswer As String


        ''' <summary>
        ''' ReturnCode and ReturnString are both strings and are set independently. Nothing here
        ''' makes them agree.
        ''' </summary>
        Property ReturnCode() As String
            Get
                Return m_returnCode
            End Get
            Set(ByVal value As String)
                m_returnCode = value
            End Set
        End Property

        ''' <summary>
        ''' ReturnString returns the stored text or Nothing.
        ''' </summary>
        Property ReturnString() As String
            Get
                Return m_returnString
            End Get
            Set(ByVal value As String)
                m_returnString = value
            End Set
        End Property

        ''' <summary>
        ''' ContactEmail here and contactEmail on AuthenticateMsExResponse are one name to VB but
        ''' written with their own casing by a property-name serializer.
        ''' </summary>
        Property ContactEmail() As String
            Get
                Return m_contactEmail
            End Get
            Set(ByVal value As String)
                m_contactEmail = value
            End Set
        End Property

        Property AccountNumber() As String
            Get
                Return m_accountnumber
            End Get
            Set(ByVal value As String)
                m_accountnumber = value
            End Set
        End Property

        ''' <summary>
        ''' SecretQuestion returns m_secQuestion as stored.
        ''' </summary>
        Property SecretQuestion() As String
            Get
                Return m_secQuestion
            End Get
            Set(ByVal value As String)
                m_secQuestion = value
            End Set
        End Property

        ''' <summary>
        ''' SecretAnswer returns m_secAnswer unchanged.
        ''' </summary>
        Property SecretAnswer() As String
            Get
                Return m_secAnswer
            End Get
            Set(ByVal value As String)
                m_secAnswer = value
            End Set
        End Property

        ''' <summary>
        ''' UserName returns m_userName, Nothing until set.
        ''' </summary>
        Property UserName() As String
            Get
                Return m_userName
            End Get
            Set(ByVal value As String)
                m_userName = value
            End Set
        End Property

    End Class

End Class
