''' <summary>
''' Keeps one customer account's profile as a serializable in-memory record behind the IAccount
''' interface. Nested classes implement the member, e-mail, message and bill interfaces, and
''' standalone classes hold converted accounts, addresses and eligibility. Nearly every member
''' stores and returns a field. The exception is SSN, which is held only as bytes encrypted by
''' TripleDESEncryption under the instance's Key and InitializationVector, so that pair must stay
''' the same between writing and reading it. Several interface members are private read-only views
''' over a field that a public read/write property also exposes. Lists and child objects are held by
''' reference, so changing a returned list changes the account itself.
''' </summary>
<System.Serializable()> _
Public Class BLAccount
    Implements IAccount

#Region "Private Vars"
    Private m_OSSProvidedAccountNumber As String
    ''' <summary>
    ''' Only the SSN property uses these two arrays. The constructor fills m_key for each new
    ''' instance. m_iv stays Nothing until InitializationVector is assigned. Both are ordinary
    ''' fields, so serialization carries them with the encrypted m_ssn, and a round-tripped instance
    ''' can still read SSN.
    ''' </summary>
    Private m_key, m_iv As Byte()
    Private m_status As Enumerations.UserStatus
    Private m_regionID As Integer
    Private m_KMAID As Integer
    Private m_blMember As BLMember
    ''' <summary>
    ''' This list is exposed only through the read-only Messages property. Callers can add to or
    ''' remove from the returned list, but no property here can replace the list reference itself.
    ''' </summary>
    Private m_messages As List(Of IAccount.IMessage)
    ''' <summary>
    ''' This field starts as a BLAddress whose six parts are all empty strings, so Address is not
    ''' Nothing on a fresh account. BillingAddress and ShippingAddress start as Nothing, so callers
    ''' must null-check those two before reading their parts.
    ''' </summary>
    Private m_address As BLAddress = New BLAddress(String.Empty, String.Empty, String.Empty, _
                                               String.Empty, String.Empty, String.Empty)
    Private m_bAddress As BLAddress
    Private m_bill As List(Of IAccount.IBill)
    Private m_billingcode As Integer
    Private m_billingSystemURL As String
    Private m_FTA As String
    Private m_areaID As Integer
    Private m_areaname As String
    Private m_availableLOB As List(Of DraviVio.CommonEntities.Library.Enumerations.BLServiceType)
    Private m_webspaceID As String
    Private m_password As String
    Private m_shippingAddress As BLAddress
    Private m_loginID As String
    Private m_phone As String
    ''' <summary>
    ''' Only ciphertext lives here. The SSN setter encrypts before storing, and the getter decrypts
    ''' on every read, so no field of this class keeps the plain value.
    ''' </summary>
    Private m_ssn As Byte()
    Private m_vendorType As Enumerations.BillingVendorType
    Private m_trackingID As Integer
    Private m_msoid As Integer
    Private m_addressID As String
    Private m_existingUser As Boolean
    Private m_returningUser As Boolean
    Private m_existingLOB As List(Of Enumerations.Category)
    Private m_userType As Enumerations.UserType
    Private m_securityQuestion As String
    Private m_SecurityQuestionList As List(Of String)
    Private m_securityAnswer As String
    ''' <summary>
    ''' The protected PaidCurrentBill and the public Paid share this flag. It is separate from the
    ''' Paid flag of each BillSummary in m_bill, and nothing here keeps the two in step.
    ''' </summary>
    Private m_paid As Boolean
    Private m_site As String
    ''' <summary>
    ''' The private IAccount.IsMovingToAddress view and the public IsMoving property both read this
    ''' one field.
    ''' </summary>
    Private m_isMoving As Boolean
    ''' <summary>
    ''' The read-only IAccount.AffliateID implementation (Affliate) and the public read/write
    ''' AffliateID property share this field.
    ''' </summary>
    Private m_affliateID As Integer
    Private m_last_WSResponseCode As Integer
    ''' <summary>
    ''' This list is created empty, so callers can Add names without a null check. The setter can
    ''' still replace it with another list or with Nothing.
    ''' </summary>
    Private m_MyAccountCachedPropertyNames As New List(Of String)
    Private m_eligibility As IAccount.IEligibility
    Private m_authQuestion As Dictionary(Of String, IAccount.IAuthQuestion)
    Private m_accountType As String
    Private m_EBPP As String
    Private m_ConvertedBillingAccountsSummary As List(Of BLConvertedBillingAccount)
    Private m_CSGcustomerID As String
    Private m_CPNISecurityCode As String
#End Region

    ''' <summary>
    ''' Guid.NewGuid().ToByteArray() yields 16 bytes, a key size TripleDES accepts, so each new
    ''' account encrypts SSN under its own key. The initialization vector is not set here. SSN
    ''' passes whatever InitializationVector holds at the time of each call to TripleDESEncryption.
    ''' </summary>
    Public Sub New()
        m_key = Guid.NewGuid().ToByteArray()
    End Sub

#Region "Accessors"
    Public Property OSSProvidedAccountNumber As String Implements IAccount.OSSProvidedAccountNumber
        Get
            Return m_OSSProvidedAccountNumber
        End Get
        Set(ByVal value As String)
            m_OSSProvidedAccountNumber = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the live list, not a copy. Adding to the result changes this account's list
    ''' directly.
    ''' </summary>
    Public Property MyAccountCachedPropertyNames As List(Of String) Implements IAccount.MyAccountCachedPropertyNames
        Get
            Return m_MyAccountCachedPropertyNames
        End Get
        Set(ByVal value As List(Of String))
            m_MyAccountCachedPropertyNames = value
        End Set
    End Property
    ''' <summary>
    ''' Holds whatever integer the caller stores. It is 0 until the first assignment.
    ''' </summary>
    Public Property last_WS_ResponseCode As Integer Implements IAccount.last_WS_ResponseCode
        Get
            Return m_last_WSResponseCode
        End Get
        Set(ByVal value As Integer)
            m_last_WSResponseCode = value
        End Set
    End Property

    ''' <summary>
    ''' This property is not part of IAccount, so only code holding a BLAccount reference can reach
    ''' it. If the key is replaced after SSN was written, m_ssn stays encrypted under the old key,
    ''' and the SSN getter would decrypt with the new one. Set Key and InitializationVector first,
    ''' then SSN.
    ''' </summary>
    Public Property Key As Byte()
        Get
            Return m_key
        End Get
        Set(ByVal Value As Byte())
            m_key = Value
        End Set
    End Property

    ''' <summary>
    ''' The same ordering rule as Key applies. The SSN getter and setter both read this value at the
    ''' moment they run, so it must be identical for the write and every later read.
    ''' </summary>
    Public Property InitializationVector As Byte()
        Get
            Return m_iv
        End Get
        Set(ByVal Value As Byte())
            m_iv = Value
        End Set
    End Property

    Public Property LoginID As String Implements IAccount.LoginID
        Get
            Return m_loginID
        End Get
        Set(ByVal Value As String)
            m_loginID = Value
        End Set
    End Property

    Public Property WebSpcaeID As String _
      Implements IAccount.WebSpcaeID
        Get
            Return m_webspaceID
        End Get
        Set(ByVal Value As String)
            m_webspaceID = Value
        End Set
    End Property

    ''' <summary>
    ''' Not part of IAccount, so the password can only be reached through a BLAccount reference. It
    ''' is stored and returned exactly as given.
    ''' </summary>
    Public Property Password As String
        Get
            Return m_password
        End Get
        Set(ByVal Value As String)
            m_password = Value
        End Set
    End Property
    Public Property AccountType As String Implements IAccount.AccountType
        Get
            Return m_accountType
        End Get
        Set(ByVal value As String)
            m_accountType = value
        End Set
    End Property
    ''' <summary>
    ''' The value is stored in a BLAddress field, so it must be a BLAddress or Nothing. Any other
    ''' IAddress implementation fails the implicit conversion at run time when the setter runs.
    ''' </summary>
    Public Property Address As IAddress _
      Implements IAccount.Address
        Get
            Return m_address
        End Get
        Set(ByVal Value As IAddress)
            m_address = Value
        End Set
    End Property

    ''' <summary>
    ''' Like Address, this setter can accept only a BLAddress or Nothing, because the backing field
    ''' is typed BLAddress. Unlike Address, it starts as Nothing.
    ''' </summary>
    Public Property BillingAddress As IAddress _
      Implements IAccount.BillingAddress
        Get
            Return m_bAddress
        End Get
        Set(ByVal Value As IAddress)
            m_bAddress = Value
        End Set
    End Property

    ''' <summary>
    ''' The backing field is typed BLAddress, so only a BLAddress or Nothing can be assigned. The
    ''' property starts as Nothing.
    ''' </summary>
    Public Property ShippingAddress As IAddress _
     Implements IAccount.ShippingAddress
        Get
            Return m_shippingAddress
        End Get
        Set(ByVal Value As IAddress)
            m_shippingAddress = Value
        End Set
    End Property

    Public Property Phone As String _
      Implements IAccount.Phone
        Get
            Return m_phone
        End Get
        Set(ByVal Value As String)
            m_phone = Value
        End Set
    End Property
    ''' <summary>
    ''' The getter decrypts m_ssn each time it is read, and the setter replaces m_ssn with fresh
    ''' ciphertext. Both pass the current Key and InitializationVector to TripleDESEncryption.
    ''' </summary>
    Public Property SSN As String _
      Implements IAccount.SSN
        Get
            Return TripleDESEncryption.Decrypt(m_ssn, Key, InitializationVector)
        End Get
        Set(ByVal Value As String)
            ' Encrypts with the Key and InitializationVector in place at this moment. The getter
            ' returns this same text only if both are unchanged when it runs.
            m_ssn = TripleDESEncryption.Encrypt(Value, Key, InitializationVector)
        End Set
    End Property
    Public Property BillingVendorType As Enumerations.BillingVendorType _
      Implements IAccount.BillingVendorType
        Get
            Return m_vendorType
        End Get
        Set(ByVal value As Enumerations.BillingVendorType)
            m_vendorType = value
        End Set
    End Property

    ''' <summary>
    ''' RegionID, KMAID, BillingCode and FTA below are not declared as IAccount members. Code that
    ''' sees only the interface cannot reach them.
    ''' </summary>
    Public Property RegionID As Integer
        Get
            Return m_regionID
        End Get
        Set(ByVal Value As Integer)
            m_regionID = Value
        End Set
    End Property

    Public Property KMAID As Integer
        Get
            Return m_KMAID
        End Get
        Set(ByVal Value As Integer)
            m_KMAID = Value
        End Set
    End Property

    Public Property BillingCode As Integer
        Get
            Return m_billingcode
        End Get
        Set(ByVal Value As Integer)
            m_billingcode = Value
        End Set
    End Property

    Public Property BillingSystemURL As String _
      Implements IAccount.BillingSystemURL
        Get
            Return m_billingSystemURL
        End Get
        Set(ByVal Value As String)
            m_billingSystemURL = Value
        End Set
    End Property

    Public Property FTA As String
        Get
            Return m_FTA
        End Get
        Set(ByVal Value As String)
            m_FTA = Value
        End Set
    End Property

    ''' <summary>
    ''' IAccount.AffliateID is implemented privately and read-only, so interface callers can read
    ''' the affiliate but not change it. Writes go through the public AffliateID, which shares the
    ''' same field. For example, after AffliateID = 7, reading AffliateID through an IAccount
    ''' reference returns 7.
    ''' </summary>
    Private ReadOnly Property Affliate As Integer Implements IAccount.AffliateID
        Get
            Return m_affliateID
        End Get
    End Property
    Public Property AffliateID As Integer
        Get
            Return m_affliateID
        End Get
        Set(value As Integer)
            m_affliateID = value
        End Set
    End Property
    Public Property TrackingID As Integer _
      Implements IAccount.TrackingID
        Get
            Return m_trackingID
        End Get
        Set(ByVal value As Integer)
            m_trackingID = value
        End Set
    End Property

    Public Property MSOID As Integer _
      Implements IAccount.MSOID
        Get
            Return m_msoid
        End Get
        Set(ByVal Value As Integer)
            m_msoid = Value
        End Set
    End Property

    Public Property AddressID As String
        Get
            Return m_addressID
        End Get
        Set(ByVal Value As String)
            m_addressID = Value
        End Set
    End Property


    ''' <summary>
    ''' The backing field is typed BLMember, so only a BLMember or Nothing can be stored. Another
    ''' IAccount.IMember implementation fails the implicit conversion at run time.
    ''' </summary>
    Public Property Person As IAccount.IMember _
      Implements IAccount.Person
        Get
            Return m_blMember
        End Get
        Set(ByVal Value As IAccount.IMember)
            m_blMember = Value
        End Set
    End Property

    Public Property UserStatus As Enumerations.UserStatus _
             Implements IAccount.UserStatus
        Get
            Return m_status
        End Get
        Set(ByVal Value As Enumerations.UserStatus)
            m_status = Value
        End Set
    End Property

    ''' <summary>
    ''' This property is not part of IAccount and is independent of IsExistingUser. Setting one does
    ''' not change the other.
    ''' </summary>
    Public Property IsReturningUser As Boolean
        Get
            Return m_returningUser
        End Get
        Set(ByVal value As Boolean)
            m_returningUser = value
        End Set
    End Property
    Public Property IsExistingUser As Boolean _
      Implements IAccount.IsExistingUser
        Get
            Return m_existingUser
        End Get
        Set(ByVal value As Boolean)
            m_existingUser = value
        End Set
    End Property

    ''' <summary>
    ''' Both this list and AvailableServices below are returned by reference and start as Nothing.
    ''' Callers must assign a list before adding to either one.
    ''' </summary>
    Public Property ExistingService As List(Of Enumerations.Category) _
      Implements IAccount.ExistingService
        Get
            Return m_existingLOB
        End Get
        Set(ByVal value As List(Of Enumerations.Category))
            m_existingLOB = value
        End Set
    End Property

    Public Property AvailableServices As List(Of Enumerations.BLServiceType) _
        Implements IAccount.AvailableServices
        Get
            Return m_availableLOB
        End Get
        Set(ByVal Value As List(Of Enumerations.BLServiceType))
            m_availableLOB = Value
        End Set
    End Property

    Public Property AreaID As Integer _
      Implements IAccount.AreaID
        Get
            Return m_areaID
        End Get
        Set(ByVal Value As Integer)
            m_areaID = Value
        End Set
    End Property

    Public Property AreaName As String _
      Implements IAccount.AreaName
        Get
            Return m_areaname
        End Get
        Set(ByVal Value As String)
            m_areaname = Value
        End Set
    End Property

    Public Property UserType As Enumerations.UserType _
                Implements IAccount.UserType
        Get
            Return m_userType
        End Get
        Set(ByVal Value As Enumerations.UserType)
            m_userType = Value
        End Set
    End Property

    Public Property SecurityQuestion As String _
      Implements IAccount.SecurityQuestion
        Get
            Return m_securityQuestion
        End Get
        Set(ByVal Value As String)
            m_securityQuestion = Value
        End Set
    End Property

    Public Property SecurityQuestionList As List(Of String) _
      Implements IAccount.SecurityQuestionList
        Get
            Return m_SecurityQuestionList
        End Get
        Set(ByVal value As List(Of String))
            m_SecurityQuestionList = value
        End Set
    End Property

    Public Property SecurityAnswer As String _
      Implements IAccount.SecurityAnswer
        Get
            Return m_securityAnswer
        End Get
        Set(ByVal Value As String)
            m_securityAnswer = Value
        End Set
    End Property

    ''' <summary>
    ''' There is no setter here or in the interface. The returned list can still be changed in place
    ''' by whoever reads it.
    ''' </summary>
    Public ReadOnly Property Messages As List(Of IAccount.IMessage) _
      Implements IAccount.Messages
        Get
            Return m_messages
        End Get
    End Property

    ''' <summary>
    ''' IAccount.Bill is implemented privately and read-only. The public Bill property below reads
    ''' and replaces the same m_bill list, so a list assigned through Bill is what interface callers
    ''' then see.
    ''' </summary>
    Private ReadOnly Property IAccount_Bill As List(Of IAccount.IBill) _
      Implements IAccount.Bill
        Get
            Return m_bill
        End Get
    End Property

    Public Property Bill As List(Of IAccount.IBill)
        Get
            Return m_bill
        End Get
        Set(value As List(Of IAccount.IBill))
            m_bill = value
        End Set
    End Property

    ''' <summary>
    ''' This is a protected read-only view of m_paid for derived classes. The public Paid property
    ''' reads and writes the same field.
    ''' </summary>
    Protected ReadOnly Property PaidCurrentBill As Boolean
        Get
            Return m_paid
        End Get
    End Property

    Public Property Paid As Boolean
        Get
            Return m_paid
        End Get
        Set(value As Boolean)
            m_paid = value
        End Set
    End Property

    Public Property Site As String
        Get
            Return m_site
        End Get
        Set(ByVal Value As String)
            m_site = Value
        End Set
    End Property

    ''' <summary>
    ''' This is the private read-only implementation of IAccount.IsMovingToAddress. The value is set
    ''' through the public IsMoving property below, which shares m_isMoving.
    ''' </summary>
    Private ReadOnly Property IsMovingToAddress As Boolean Implements IAccount.IsMovingToAddress
        Get
            Return m_isMoving
        End Get
    End Property
    Public Property IsMoving As Boolean
        Get
            Return m_isMoving
        End Get
        Set(value As Boolean)
            m_isMoving = value
        End Set
    End Property

    Public Property Eligibility As IAccount.IEligibility Implements IAccount.Eligibility
        Get
            Return m_eligibility
        End Get
        Set(value As IAccount.IEligibility)
            m_eligibility = value
        End Set
    End Property

    ''' <summary>
    ''' The dictionary is keyed by string. If the caller builds it with the default comparer,
    ''' lookups are ordinal and case-sensitive. It starts as Nothing.
    ''' </summary>
    Public Property AuthQuestion As Dictionary(Of String, IAccount.IAuthQuestion) Implements IAccount.AuthQuestion
        Get
            Return m_authQuestion
        End Get
        Set(value As Dictionary(Of String, IAccount.IAuthQuestion))
            m_authQuestion = value
        End Set
    End Property
    Public Property EBPP As String Implements IAccount.EBPP
        Get
            Return m_EBPP
        End Get
        Set(value As String)
            m_EBPP = value
        End Set
    End Property
    ''' <summary>
    ''' This list holds concrete BLConvertedBillingAccount objects, not interface instances, so
    ''' callers fill it with that class.
    ''' </summary>
    Public Property ConvertedBillingAccountsSummary As List(Of BLConvertedBillingAccount) Implements IAccount.ConvertedBillingAccountsSummary
        Get
            Return m_ConvertedBillingAccountsSummary
        End Get
        Set(value As List(Of BLConvertedBillingAccount))
            m_ConvertedBillingAccountsSummary = value
        End Set
    End Property
    Public Property CSGcustomerID As String Implements IAccount.CSGcustomerID
        Get
            Return m_CSGcustomerID
        End Get
        Set(value As String)
            m_CSGcustomerID = value
        End Set
    End Property
    Public Property CPNISecurityCode As String Implements IAccount.CPNISecurityCode
        Get
            Return m_CPNISecurityCode
        End Get
        Set(value As String)
            m_CPNISecurityCode = value
        End Set
    End Property
#End Region

#Region "Classes Implementing BL Interfaces"

    ''' <summary>
    ''' The nested member record serializes along with the account. The parameterless constructor
    ''' leaves every name, relation, e-mail list and package list as Nothing.
    ''' </summary>
    <System.Serializable()> _
    Public Class BLMember
        Implements IAccount.IMember

        Private m_salutation As String
        Private m_firstName As String
        Private m_middlename As String
        Private m_lastName As String
        Private m_memberType As String
        Private m_ContactEmailAddress As String
        Private m_emailAddress As List(Of IAccount.IMember.IEmail)
        Private m_msPackageInfo As List(Of IAccount.IMember.IMemberServicePackageInfo)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Stores the email list reference as passed, so later changes to the caller's list show up
        ''' here. MSPackageInfo stays Nothing with this overload.
        ''' </summary>
        Public Sub New(ByVal salutation As String, ByVal fName As String, ByVal mName As String, ByVal lName As String, ByVal type As String, ByVal email As List(Of IAccount.IMember.IEmail))
            m_salutation = salutation
            m_firstName = fName
            m_middlename = mName
            m_lastName = lName
            m_memberType = type
            m_emailAddress = email

        End Sub

        ''' <summary>
        ''' Same as the six-argument overload, but it also keeps the service package list, again by
        ''' reference.
        ''' </summary>
        Public Sub New(ByVal salutation As String, ByVal fName As String, ByVal mName As String, ByVal lName As String, ByVal type As String, ByVal email As List(Of IAccount.IMember.IEmail), ByVal msPackageInfo As List(Of IAccount.IMember.IMemberServicePackageInfo))
            m_salutation = salutation
            m_firstName = fName
            m_middlename = mName
            m_lastName = lName
            m_memberType = type
            m_emailAddress = email
            m_msPackageInfo = msPackageInfo

        End Sub

        Public Property Salutation As String _
          Implements IAccount.IMember.Salutation
            Get
                Return m_salutation
            End Get
            Set(ByVal Value As String)
                m_salutation = Value
            End Set
        End Property

        Public Property FirstName As String _
          Implements IAccount.IMember.FirstName
            Get
                Return m_firstName
            End Get
            Set(ByVal Value As String)
                m_firstName = Value
            End Set
        End Property
        Public Property MiddleName As String _
       Implements IAccount.IMember.MiddleName
            Get
                Return m_middlename
            End Get
            Set(ByVal Value As String)
                m_middlename = Value
            End Set
        End Property
        Public Property LastName As String _
          Implements IAccount.IMember.LastName
            Get
                Return m_lastName
            End Get
            Set(ByVal Value As String)
                m_lastName = Value
            End Set
        End Property

        ''' <summary>
        ''' Relation is backed by m_memberType, which both full constructors fill from their type
        ''' argument. So Relation returns what was passed as type.
        ''' </summary>
        Public Property Relation As String _
            Implements IAccount.IMember.Relation
            Get
                Return m_memberType
            End Get
            Set(ByVal Value As String)
                m_memberType = Value
            End Set
        End Property

        ''' <summary>
        ''' Nothing here checks the entries' IsPrimary flags. A list may have no primary address or
        ''' several, and callers must apply any rule about that themselves.
        ''' </summary>
        Public Property Email As List(Of IAccount.IMember.IEmail) _
          Implements IAccount.IMember.Email
            Get
                Return m_emailAddress
            End Get
            Set(ByVal Value As List(Of IAccount.IMember.IEmail))
                m_emailAddress = Value
            End Set
        End Property

        Public Property MSPackageInfo As List(Of IAccount.IMember.IMemberServicePackageInfo) _
          Implements IAccount.IMember.MSPackageInfo
            Get
                Return m_msPackageInfo
            End Get
            Set(ByVal Value As List(Of IAccount.IMember.IMemberServicePackageInfo))
                m_msPackageInfo = Value
            End Set
        End Property

        ''' <summary>
        ''' This value is kept apart from the Email list. No constructor sets it, and it is not
        ''' derived from the list's primary entry.
        ''' </summary>
        Public Property ContactEmailAddress As String Implements IAccount.IMember.ContactEmailAddress
            Get
                Return m_ContactEmailAddress
            End Get
            Set(value As String)
                m_ContactEmailAddress = value
            End Set
        End Property
        ''' <summary>
        ''' The two-argument constructor stores its parent argument as IsPrimary. For example, New
        ''' BLEMail(id, True) marks that address as primary.
        ''' </summary>
        <System.Serializable()> _
        Public Class BLEMail
            Implements IAccount.IMember.IEmail

            Private m_mailAddress As String
            Private m_primary As Boolean

            Public Sub New()
            End Sub

            Public Sub New(ByVal mailID As String, ByVal parent As Boolean)
                m_mailAddress = mailID
                m_primary = parent
            End Sub

            Public Property MailID As String _
              Implements IAccount.IMember.IEmail.MailID
                Get
                    Return m_mailAddress
                End Get
                Set(ByVal Value As String)
                    m_mailAddress = Value
                End Set
            End Property


            Public Property IsPrimary As Boolean _
              Implements IAccount.IMember.IEmail.IsPrimary
                Get
                    Return m_primary
                End Get
                Set(ByVal Value As Boolean)
                    m_primary = Value
                End Set
            End Property

        End Class

        ''' <summary>
        ''' This record holds the details of one service package for a member. Its lists are held by
        ''' reference and start as Nothing after the parameterless constructor.
        ''' </summary>
        <System.Serializable()> _
        Public Class BLMSPackageInfo
            Implements IAccount.IMember.IMemberServicePackageInfo
            Private m_description As String
            Private m_emails As List(Of IAccount.IMember.IMemberServiceEmailInfo)
            Private m_provisioningId As String
            Private m_status As String
            Private m_type As String
            Private m_webspaceField As String
            Private m_securityKeys As List(Of String)
            Private m_MaxSecurityKeysAllowed As Integer
            Private m_MaxEmailsAllowed As Integer
            Public Sub New()
            End Sub
            ''' <summary>
            ''' This constructor does not set webspaceField, MaxSecurityKeysAllowed or
            ''' MaxEmailsAllowed. They stay Nothing, 0 and 0 until assigned.
            ''' </summary>
            Public Sub New(ByVal description As String, ByVal emails As List(Of IAccount.IMember.IMemberServiceEmailInfo), ByVal provisioningId As String, ByVal status As String, ByVal type As String, ByVal securityKeys As List(Of String))
                m_description = description
                m_emails = emails
                m_provisioningId = provisioningId
                m_status = status
                m_type = type
                m_securityKeys = securityKeys
            End Sub

            Public Property descriptionField As String _
              Implements IAccount.IMember.IMemberServicePackageInfo.descriptionField
                Get
                    Return m_description
                End Get
                Set(ByVal Value As String)
                    m_description = Value
                End Set
            End Property

            Public Property emailsField As List(Of IAccount.IMember.IMemberServiceEmailInfo) _
              Implements IAccount.IMember.IMemberServicePackageInfo.emailsField
                Get
                    Return m_emails
                End Get
                Set(ByVal Value As List(Of IAccount.IMember.IMemberServiceEmailInfo))
                    m_emails = Value
                End Set
            End Property

            Public Property provisioningIdField As String _
              Implements IAccount.IMember.IMemberServicePackageInfo.provisioningIdField
                Get
                    Return m_provisioningId
                End Get
                Set(ByVal Value As String)
                    m_provisioningId = Value
                End Set
            End Property

            Public Property statusField As String _
              Implements IAccount.IMember.IMemberServicePackageInfo.statusField
                Get
                    Return m_status
                End Get
                Set(ByVal Value As String)
                    m_status = Value
                End Set
            End Property

            Public Property typeField As String _
              Implements IAccount.IMember.IMemberServicePackageInfo.typeField
                Get
                    Return m_type
                End Get
                Set(ByVal Value As String)
                    m_type = Value
                End Set
            End Property

            Public Property webspaceField As String _
              Implements IAccount.IMember.IMemberServicePackageInfo.webspaceField
                Get
                    Return m_webspaceField
                End Get
                Set(ByVal Value As String)
                    m_webspaceField = Value
                End Set
            End Property
            ''' <summary>
            ''' The list is not compared against MaxSecurityKeysAllowed on assignment. Any number of
            ''' keys can be stored, so callers must enforce the limit.
            ''' </summary>
            Public Property SecurityKeys As List(Of String) Implements IAccount.IMember.IMemberServicePackageInfo.SecurityKeys
                Get
                    Return m_securityKeys
                End Get
                Set(value As List(Of String))
                    m_securityKeys = value
                End Set
            End Property
            Public Property MaxSecurityKeysAllowed As Integer Implements IAccount.IMember.IMemberServicePackageInfo.MaxSecurityKeysAllowed
                Get
                    Return m_MaxSecurityKeysAllowed
                End Get
                Set(value As Integer)
                    m_MaxSecurityKeysAllowed = value
                End Set
            End Property

            ''' <summary>
            ''' This limit is stored only. Nothing in this class checks emailsField's count against
            ''' it.
            ''' </summary>
            Public Property MaxEmailsAllowed As Integer Implements IAccount.IMember.IMemberServicePackageInfo.MaxEmailsAllowed
                Get
                    Return m_MaxEmailsAllowed
                End Get
                Set(value As Integer)
                    m_MaxEmailsAllowed = value
                End Set
            End Property
        End Class

        ''' <summary>
        ''' This record holds one mailbox within a service package. The full address is computed on
        ''' each read from userNameField and domainField.
        ''' </summary>
        <System.Serializable()> _
        Public Class BLMSEmailInfo
            Implements IAccount.IMember.IMemberServiceEmailInfo
            Private m_hOHStatus As String
            Private m_domainField As String
            Private m_provisioningIdField As String
            Private m_statusField As String
            Private m_userNameField As String
            Private m_IsParentEAddressField As Boolean
            Private m_FullEmailAddressField As String
            Public Sub New()

            End Sub
            ''' <summary>
            ''' IsParentEAddressField stays False with this overload. Use the six-argument
            ''' constructor to set it at creation.
            ''' </summary>
            Public Sub New(ByVal hOHStatus As String, ByVal domain As String, ByVal provisioningId As String, ByVal status As String, ByVal userName As String)
                m_hOHStatus = hOHStatus
                m_domainField = domain
                m_provisioningIdField = provisioningId
                m_statusField = status
                m_userNameField = userName
            End Sub
            Public Sub New(ByVal hOHStatus As String, ByVal domain As String, ByVal provisioningId As String, ByVal status As String, ByVal userName As String, ByVal IsParentEAddress As Boolean)
                m_hOHStatus = hOHStatus
                m_domainField = domain
                m_provisioningIdField = provisioningId
                m_statusField = status
                m_userNameField = userName
                m_IsParentEAddressField = IsParentEAddress
            End Sub
            Public Property domainField As String _
              Implements IAccount.IMember.IMemberServiceEmailInfo.domainField
                Get
                    Return m_domainField
                End Get
                Set(ByVal Value As String)
                    m_domainField = Value
                End Set
            End Property


            Public Property hOHStatusField As String _
              Implements IAccount.IMember.IMemberServiceEmailInfo.hOHStatusField
                Get
                    Return m_hOHStatus
                End Get
                Set(ByVal Value As String)
                    m_hOHStatus = Value
                End Set
            End Property

            Public Property provisioningIdField As String _
              Implements IAccount.IMember.IMemberServiceEmailInfo.provisioningIdField
                Get
                    Return m_provisioningIdField
                End Get
                Set(ByVal Value As String)
                    m_provisioningIdField = Value
                End Set
            End Property

            Public Property statusField As String _
              Implements IAccount.IMember.IMemberServiceEmailInfo.statusField
                Get
                    Return m_statusField
                End Get
                Set(ByVal Value As String)
                    m_statusField = Value
                End Set
            End Property

            Public Property userNameField As String _
              Implements IAccount.IMember.IMemberServiceEmailInfo.userNameField
                Get
                    Return m_userNameField
                End Get
                Set(ByVal Value As String)
                    m_userNameField = Value
                End Set
            End Property
            Public Property IsParentEAddressField As Boolean Implements IAccount.IMember.IMemberServiceEmailInfo.IsParentEAddressField
                Get
                    Return m_IsParentEAddressField
                End Get
                Set(value As Boolean)
                    m_IsParentEAddressField = value
                End Set
            End Property

            Public ReadOnly Property FullEmailAddressField As String Implements IAccount.IMember.IMemberServiceEmailInfo.FullEmailAddressField
                Get
                    ' A Nothing user name returns the fixed placeholder address even when a domain
                    ' is set.
                    If m_userNameField IsNot Nothing Then
                        If m_domainField IsNot Nothing Then
                            Return m_userNameField + "@" + m_domainField
                        Else
                            ' If the user name is set but the domain is Nothing, the user name is
                            ' kept and a fixed placeholder domain is appended after "@".
                            Return m_userNameField + "@unknowndomain.net"
                        End If
                    Else
                        Return "unknownuser@unknowndomain.net"
                    End If

                End Get
            End Property
        End Class

    End Class

    ''' <summary>
    ''' A message is read-only after construction. The parameterless constructor leaves Subject and
    ''' Body as Nothing and SentDate as DateTime.MinValue, and there is no way to change them
    ''' afterwards.
    ''' </summary>
    <System.Serializable()> _
    Public Class BLMessage
        Implements IAccount.IMessage

        Private m_subject As String
        Private m_sentdate As DateTime
        Private m_body As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal subject As String, ByVal sentdate As DateTime, ByVal body As String)
            m_subject = subject
            m_sentdate = sentdate
            m_body = body
        End Sub

        Public ReadOnly Property Subject As String _
          Implements IAccount.IMessage.Subject
            Get
                Return m_subject
            End Get
        End Property

        Public ReadOnly Property SentDate As DateTime _
          Implements IAccount.IMessage.SentDate
            Get
                Return m_sentdate
            End Get
        End Property

        Public ReadOnly Property Body As String _
          Implements IAccount.IMessage.Body
            Get
                Return m_body
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The only constructor requires the account number. Through IAccount.IBill, the account
    ''' number, description, due date, receipt flag, amount and paid flag are read-only. Code
    ''' holding a BillSummary writes those six values through AccountNumber and the write-only Bill*
    ''' properties.
    ''' </summary>
    <System.Serializable()> _
    Public Class BillSummary
        Implements IAccount.IBill
        Private m_accountNumber As String
        Private m_description As String
        Private m_dueDate As DateTime
        ''' <summary>
        ''' The explicit False matches the Boolean default. DueUponReceipt stays False unless
        ''' BillDueUponReceipt is assigned.
        ''' </summary>
        Private m_dueUponReceipt As Boolean = False
        Private m_amount As Decimal
        Private m_paid As Boolean

        ''' <summary>
        ''' This flag defaults to False. It is stored as given and is not derived from any balance
        ''' or date field.
        ''' </summary>
        Private m_DisplayBillSummary As Boolean

        ''' <summary>
        ''' The ICOMS and CSG statement fields are separate from m_dueDate and m_amount. Setting one
        ''' group does not fill or change the other.
        ''' </summary>
        Private m_ICOMSlastStatementDate As DateTime
        Private m_ICOMSstatementDueDate As DateTime
        Private m_ICOMStotalStatementAmount As Decimal

        Private m_CSGCurrentStatementDate As DateTime
        Private m_CSGPaymentDueDate As DateTime
        Private m_DueDateDescription As String
        Private m_CSGStatementBalance As Decimal
        Private m_CSGCalculatedBalance As Decimal
        Private m_CSGCalculatedBalanceStatus As String

        Public Sub New(ByVal accountNumber As String)
            m_accountNumber = accountNumber
        End Sub

        ''' <summary>
        ''' This is a private read-only implementation of IBill.AccountNumber. The public
        ''' AccountNumber property below reads and writes the same field.
        ''' </summary>
        Private ReadOnly Property IBill_AccountNumber As String Implements IAccount.IBill.AccountNumber
            Get
                Return m_accountNumber
            End Get
        End Property
        Public Property AccountNumber As String
            Get
                Return m_accountNumber
            End Get
            Set(value As String)
                m_accountNumber = value
            End Set
        End Property
        ''' <summary>
        ''' These read-only interface getters return what the matching write-only Bill* setters
        ''' stored. For example, after BillAmount = 42.5D, Amount returns 42.5D.
        ''' </summary>
        ReadOnly Property Description As String Implements IAccount.IBill.Description
            Get
                Return m_description
            End Get
        End Property

        ReadOnly Property DueDate As DateTime Implements IAccount.IBill.DueDate
            Get
                Return m_dueDate
            End Get
        End Property

        ReadOnly Property DueUponReceipt As Boolean Implements IAccount.IBill.DueUponReceipt
            Get
                Return m_dueUponReceipt
            End Get
        End Property

        ReadOnly Property Amount As Decimal Implements IAccount.IBill.Amount
            Get
                Return m_amount
            End Get
        End Property

        ReadOnly Property Paid As Boolean Implements IAccount.IBill.Paid
            Get
                Return m_paid
            End Get
        End Property

        ''' <summary>
        ''' This and the following write-only properties are the only way to set the values behind
        ''' Description, DueDate, DueUponReceipt, Amount and Paid. They are not on IBill, so they
        ''' need a BillSummary reference.
        ''' </summary>
        WriteOnly Property BillDescription As String
            Set(ByVal Value As String)
                m_description = Value
            End Set
        End Property

        ''' <summary>
        ''' Writes m_dueDate, which the DueDate getter returns. An unset due date reads as
        ''' DateTime.MinValue.
        ''' </summary>
        WriteOnly Property BillDuedDate As DateTime
            Set(ByVal Value As DateTime)
                m_dueDate = Value
            End Set
        End Property
        WriteOnly Property BillDueUponReceipt As Boolean
            Set(ByVal Value As Boolean)
                m_dueUponReceipt = Value
            End Set
        End Property
        WriteOnly Property BillAmount As Decimal
            Set(ByVal Value As Decimal)
                m_amount = Value
            End Set
        End Property
        ''' <summary>
        ''' Sets this bill's own paid flag. It does not touch BLAccount.Paid.
        ''' </summary>
        WriteOnly Property BillPaid As Boolean
            Set(ByVal Value As Boolean)
                m_paid = Value
            End Set
        End Property


        ''' <summary>
        ''' Unlike the earlier IBill members, this and the later interface properties are read/write
        ''' even through IBill. If never set, the date ones read as DateTime.MinValue and the
        ''' decimal ones as 0.
        ''' </summary>
        Public Property LastStatementDate_ICOMS_ONLY As DateTime Implements IAccount.IBill.LastStatementDate_ICOMS_ONLY
            Get
                Return m_ICOMSlastStatementDate
            End Get
            Set(value As DateTime)
                m_ICOMSlastStatementDate = value
            End Set
        End Property

        Public Property StatementDueDate_ICOMS_ONLY As DateTime Implements IAccount.IBill.StatementDueDate_ICOMS_ONLY
            Get
                Return m_ICOMSstatementDueDate
            End Get
            Set(value As DateTime)
                m_ICOMSstatementDueDate = value
            End Set
        End Property


        Public Property TotalStatementAmount_ICOMS_ONLY As Decimal Implements IAccount.IBill.TotalStatementAmount_ICOMS_ONLY
            Get
                Return m_ICOMStotalStatementAmount
            End Get
            Set(value As Decimal)
                m_ICOMStotalStatementAmount = value
            End Set
        End Property

        Public Property CurrentStatementDate_CSG_ONLY As DateTime Implements IAccount.IBill.CurrentStatementDate_CSG_ONLY
            Get
                Return m_CSGCurrentStatementDate
            End Get
            Set(value As DateTime)
                m_CSGCurrentStatementDate = value
            End Set
        End Property


        Public Property PaymentDueDate_CSG_ONLY As DateTime Implements IAccount.IBill.PaymentDueDate_CSG_ONLY
            Get
                Return m_CSGPaymentDueDate
            End Get
            Set(value As DateTime)
                m_CSGPaymentDueDate = value
            End Set
        End Property
        ''' <summary>
        ''' This text is stored as given. It is not generated from DueDate or
        ''' PaymentDueDate_CSG_ONLY, so callers keep it consistent with the dates.
        ''' </summary>
        Public Property DueDateDescription As String Implements IAccount.IBill.DueDateDescription
            Get
                Return m_DueDateDescription
            End Get
            Set(value As String)
                m_DueDateDescription = value
            End Set
        End Property

        Public Property StatementBalance_CSG_ONLY As Decimal Implements IAccount.IBill.StatementBalance_CSG_ONLY
            Get
                Return m_CSGStatementBalance
            End Get
            Set(value As Decimal)
                m_CSGStatementBalance = value
            End Set
        End Property


        ''' <summary>
        ''' This value is stored, not computed. It is independent of StatementBalance_CSG_ONLY and
        ''' Amount.
        ''' </summary>
        Public Property CalculatedBalance_CSG_ONLY As Decimal Implements IAccount.IBill.CalculatedBalance_CSG_ONLY
            Get
                Return m_CSGCalculatedBalance
            End Get
            Set(value As Decimal)
                m_CSGCalculatedBalance = value
            End Set
        End Property


        ''' <summary>
        ''' This status text is not derived from CalculatedBalance_CSG_ONLY. Callers set the two
        ''' together.
        ''' </summary>
        Public Property CalculatedBalanceStatus_CSG_ONLY As String Implements IAccount.IBill.CalculatedBalanceStatus_CSG_ONLY
            Get
                Return m_CSGCalculatedBalanceStatus
            End Get
            Set(value As String)
                m_CSGCalculatedBalanceStatus = value
            End Set
        End Property

        Public Property DisplayBillSummary As Boolean Implements IAccount.IBill.DisplayBillSummary
            Get
                Return m_DisplayBillSummary
            End Get
            Set(value As Boolean)
                m_DisplayBillSummary = value
            End Set
        End Property

    End Class

#End Region
End Class

''' <summary>
''' This serializable record describes one converted billing account. All three strings start as
''' Nothing, and instances are collected in BLAccount.ConvertedBillingAccountsSummary.
''' </summary>
<System.Serializable()> _
Public Class BLConvertedBillingAccount
    Implements IAccount.IConvertedBillingAccount

    Private m_accountID As String
    Private m_linesOfBusiness As String
    Private m_preconversionParentAccountNumber As String

    Public Sub New()
    End Sub
    Public Property AccountID As String Implements IAccount.IConvertedBillingAccount.AccountID
        Get
            Return m_accountID
        End Get
        Set(value As String)
            m_accountID = value
        End Set
    End Property

    ''' <summary>
    ''' The lines of business are held as one string rather than a list. Any separators inside it
    ''' are left to the caller.
    ''' </summary>
    Public Property LinesOfBusiness As String Implements IAccount.IConvertedBillingAccount.LinesOfBusiness
        Get
            Return m_linesOfBusiness
        End Get
        Set(value As String)
            m_linesOfBusiness = value
        End Set
    End Property
    Public Property PreconversionParentAccountNumber As String Implements IAccount.IConvertedBillingAccount.PreconversionParentAccountNumber
        Get
            Return m_preconversionParentAccountNumber
        End Get
        Set(value As String)
            m_preconversionParentAccountNumber = value
        End Set
    End Property

End Class

''' <summary>
''' The parameterless constructor leaves every part Nothing. BLAccount's default address uses the
''' six-argument form with empty strings. Use String.IsNullOrEmpty to treat both cases alike.
''' </summary>
<System.Serializable()> _
Public Class BLAddress
    Implements IAddress

    Private m_address1 As String
    Private m_address2 As String
    Private m_city As String
    Private m_state As String
    Private m_zip As String
    ''' <summary>
    ''' Zip4 is kept apart from Zip. Nothing here joins them or checks their length or format.
    ''' </summary>
    Private m_zip4 As String

    Public Sub New()
    End Sub

    Public Sub New(ByVal addr1 As String, ByVal addr2 As String, ByVal city As String, _
                     ByVal state As String, ByVal zip As String, ByVal zip4 As String)
        m_address1 = addr1
        m_address2 = addr2
        m_city = city
        m_state = state
        m_zip = zip
        m_zip4 = zip4
    End Sub

    Public Property Street1 As String Implements IAddress.Street1
        Get
            Return m_address1
        End Get
        Set(ByVal Value As String)
            m_address1 = Value
        End Set
    End Property

    Public Property Street2 As String Implements IAddress.Street2
        Get
            Return m_address2
        End Get
        Set(ByVal Value As String)
            m_address2 = Value
        End Set
    End Property

    Public Property City As String Implements IAddress.City
        Get
            Return m_city
        End Get
        Set(ByVal Value As String)
            m_city = Value
        End Set
    End Property

    Public Property State As String Implements IAddress.State
        Get
            Return m_state
        End Get
        Set(ByVal Value As String)
            m_state = Value
        End Set
    End Property

    Public Property Zip As String Implements IAddress.Zip
        Get
            Return m_zip
        End Get
        Set(ByVal Value As String)
            m_zip = Value
        End Set
    End Property

    Public Property Zip4 As String Implements IAddress.Zip4
        Get
            Return m_zip4
        End Get
        Set(ByVal Value As String)
            m_zip4 = Value
        End Set
    End Property

End Class

''' <summary>
''' This record implements IAccount.IEligibility. Each of BillingCycle and DepositAmountField is
''' paired with a separate Specified flag that is stored on its own.
''' </summary>
<System.Serializable()> _
Public Class BLG2BEligibility
    Implements IAccount.IEligibility


    Private m_accountNumber As String
    Private m_billingCycle As Integer
    Private m_billingCycleFieldSpecified As Boolean
    Private m_depositAmountField As Decimal
    Private m_depositAmountFieldSpecified As Boolean
    Private m_creditClassField As String
    Public Sub New()

    End Sub
    Public Sub New(ByVal accountNumber As String, ByVal billingCycle As String, _
                  ByVal billingCycleFieldSpecified As Boolean, ByVal depositAmountField As Boolean, _
                  ByVal depositAmountFieldSpecified As Integer, ByVal creditClassField As String)
        m_accountNumber = accountNumber
        m_billingCycle = billingCycle
        m_billingCycleFieldSpecified = billingCycleFieldSpecified
        m_depositAmountField = depositAmountField
        m_depositAmountFieldSpecified = depositAmountFieldSpecified
        m_creditClassField = creditClassField

    End Sub
    Public Property AccountNumber As String Implements IAccount.IEligibility.AccountNumber
        Get
            Return m_accountNumber
        End Get
        Set(value As String)
            m_accountNumber = value
        End Set
    End Property

    Public Property BillingCycle As Integer Implements IAccount.IEligibility.BillingCycle
        Get
            Return m_billingCycle
        End Get
        Set(value As Integer)
            m_billingCycle = value
        End Set
    End Property
    ''' <summary>
    ''' Assigning BillingCycle does not set this flag. Callers set it explicitly whenever the cycle
    ''' value should count as present.
    ''' </summary>
    Public Property BillingCycleFieldSpecified As Boolean Implements IAccount.IEligibility.BillingCycleFieldSpecified
        Get
            Return m_billingCycleFieldSpecified
        End Get
        Set(value As Boolean)
            m_billingCycleFieldSpecified = value
        End Set
    End Property
    Public Property CreditClassField As String Implements IAccount.IEligibility.CreditClassField
        Get
            Return m_creditClassField
        End Get
        Set(value As String)
            m_creditClassField = value
        End Set
    End Property
    Public Property DepositAmountField As Decimal Implements IAccount.IEligibility.DepositAmountField
        Get
            Return m_depositAmountField
        End Get
        Set(value As Decimal)
            m_depositAmountField = value
        End Set
    End Property
    ''' <summary>
    ''' The flag is stored separately from the amount. A DepositAmountField of 0 with this flag
    ''' False and with it True are distinct states here.
    ''' </summary>
    Public Property DepositAmountFieldSpecified As Boolean Implements IAccount.IEligibility.DepositAmountFieldSpecified
        Get
            Return m_depositAmountFieldSpecified
        End Get
        Set(value As Boolean)
            m_depositAmountFieldSpecified = value
        End Set
    End Property

End Class
