''' <summary>
''' Represents an account with member etc.
''' </summary>
''' <remarks></remarks>
Public Interface IAccount
    ''' <summary>
    ''' Gets or sets OSS provided account #
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property OSSProvidedAccountNumber() As String
    ''' <summary>
    ''' Gets or sets User Id
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property LoginID() As String

    ''' <summary>
    ''' Gets or sets Person
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property Person() As IMember

    ''' <summary>
    ''' Gets or sets address
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property Address() As IAddress

    ''' <summary>
    ''' Gets or sets Phone #
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property Phone() As String
    ''' <summary>
    ''' Gets or Sets SSN
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property SSN() As String
    ''' <summary>
    ''' Gets Or Sets Account  Type
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property AccountType() As String
    ''' <summary>
    ''' Gets or sets Tracking ID
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property TrackingID() As Integer
    ''' <summary>
    ''' Gets or sets MSO ID
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property MSOID() As Integer
    ''' <summary>
    ''' Gets or sets Billing  address for users
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property BillingAddress() As IAddress
    ''' <summary>
    ''' Gets or sets Shiping address for users
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property ShippingAddress() As IAddress
    ''' <summary>
    ''' Gets or sets User status
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property UserStatus() As Enumerations.UserStatus
    ''' <summary>
    ''' Gets or Sets Existing User
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property IsExistingUser() As Boolean
    ''' <summary>
    ''' Gets or sets Existing Service
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property ExistingService() As List(Of Enumerations.Category)
    ''' <summary>
    ''' Gets or sets Available Services
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property AvailableServices() As List(Of Enumerations.BLServiceType)
    ''' <summary>
    ''' Gets or seta AreaId
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property AreaID() As Integer
    ''' <summary>
    ''' Gets or sets Area Name
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property AreaName() As String
    ''' <summary>
    ''' Gets or sets UserType
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property UserType() As Enumerations.UserType
    ''' <summary>
    ''' AUTH: Question
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property SecurityQuestion() As String
    ''' <summary>
    ''' AUTH: Security Question List
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property SecurityQuestionList() As List(Of String)
    ''' <summary>
    ''' AUTH: Answer
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property SecurityAnswer() As String
    ''' <summary>
    ''' Gets Or Sets Web space ID
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property WebSpcaeID() As String
    ''' <summary>
    ''' Gets or sets Billing provider {HSS,MS,ICOMS,CSG}
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property BillingVendorType() As Enumerations.BillingVendorType
    ''' <summary>
    ''' This is a plain string. Nothing at this level checks that it is a well-formed URL.
    ''' </summary>
    Property BillingSystemURL() As String
    ''' <summary>
    ''' Gets or sets messages
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property Messages() As List(Of IMessage)
    ''' <summary>
    ''' Gets Bill
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property Bill() As List(Of IBill)

    ''' <summary>
    ''' Gets flag of moving to new address
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property IsMovingToAddress() As Boolean
    ''' <summary>
    ''' Gets Affliate ID
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property AffliateID() As Integer
    ''' <summary>
    ''' Gets or sets Web service response code for last call
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property last_WS_ResponseCode() As Integer
    ''' <summary>
    ''' Gets or sets account Eligibility
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property Eligibility() As IEligibility
    ''' <summary>
    ''' Gets or sets Auth Question
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property AuthQuestion() As Dictionary(Of String, IAuthQuestion)
    ''' <summary>
    ''' secrity list
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property MyAccountCachedPropertyNames() As List(Of String)

    ''' <summary>
    ''' EBPP is held as a string with no format rule at this level.
    ''' </summary>
    Property EBPP() As String

    ''' <summary>
    ''' The type is the concrete BLConvertedBillingAccount, not the IConvertedBillingAccount
    ''' interface below, so callers depend on that class.
    ''' </summary>
    Property ConvertedBillingAccountsSummary() As List(Of BLConvertedBillingAccount)


    ''' <summary>
    ''' CSGcustomerID is kept separate from OSSProvidedAccountNumber. AccountClient's security
    ''' code calls take an account number and a customer ID as two separate arguments.
    ''' </summary>
    Property CSGcustomerID() As String
    ''' <summary>
    ''' The security code is held as a string. AccountClient.GetCPNISecurityCode and
    ''' UpdateCPNISecurityCode read and change codes by account number and customer ID.
    ''' </summary>
    Property CPNISecurityCode() As String

#Region "nested classes"
    ''' <summary>
    ''' Interface of Auth Cached Questions
    ''' </summary>
    ''' <remarks></remarks>
    Interface IAuthQuestion
        ''' <summary>
        ''' QuestionID is a string. IAccount.AuthQuestion stores these entries in a dictionary
        ''' keyed by string, so one key holds only one question.
        ''' </summary>
        Property QuestionID() As String
        Property QuestionName() As String
        ''' <summary>
        ''' IsMasked, IsBoolean and MaxLen describe how the answer is captured. MaxLen is an
        ''' Integer with no range set here, so zero or negative values are not rejected at this
        ''' level.
        ''' </summary>
        Property IsMasked() As Boolean
        Property IsBoolean() As Boolean
        Property MaxLen() As Integer
        Property QuestionDescription() As String
        ''' <summary>
        ''' UserResponded and AnswerFromUser are set independently. Keep them in step when
        ''' recording an answer.
        ''' </summary>
        Property UserResponded() As Boolean
        Property AnswerFromUser() As String
        Property AuthQuestionType() As eAuthQuestionType
        ''' <summary>
        ''' This uses the CustomerType enum, whose zero value is ExistingCustomer. An unset
        ''' question therefore reads as being for an existing customer.
        ''' </summary>
        Property CustomerType() As CustomerType
    End Interface


    ''' <summary>
    ''' Gets Member
    ''' </summary>
    ''' <remarks></remarks>
    Interface IMember
        ''' <summary>
        ''' Gets Salutation ex Mr,Mrs
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Property Salutation() As String
        Property FirstName() As String
        Property MiddleName() As String
        Property LastName() As String
        Property Relation() As String
        ''' <summary>
        ''' Email is a list of mailboxes with a primary flag. ContactEmailAddress is a separate
        ''' single address, and the interface ties the two together in no way.
        ''' </summary>
        Property Email() As List(Of IEmail)
        Property ContactEmailAddress() As String
        ''' <summary>
        ''' There is one entry per service package. Each entry carries its own email list,
        ''' security keys and limits.
        ''' </summary>
        Property MSPackageInfo() As List(Of IMemberServicePackageInfo)

        ''' <summary>
        ''' Gets Emails
        ''' </summary>
        ''' <remarks></remarks>
        Interface IEmail
            Property MailID() As String
            ''' <summary>
            ''' IsPrimary is a flag on each entry. Nothing here stops zero or several entries
            ''' from being marked primary.
            ''' </summary>
            Property IsPrimary() As Boolean
        End Interface

        ''' <summary>
        ''' gets Package Emails Info
        ''' </summary>
        ''' <remarks></remarks>
        Interface IMemberServiceEmailInfo
            Property hOHStatusField() As String
            Property domainField() As String
            ''' <summary>
            ''' provisioningIdField appears on the mailbox as well as on its package, so each
            ''' mailbox carries its own ID.
            ''' </summary>
            Property provisioningIdField() As String
            Property statusField() As String
            Property userNameField() As String
            Property IsParentEAddressField() As Boolean
            ''' <summary>
            ''' This property is read-only, so this interface gives no way to set it directly.
            ''' </summary>
            ReadOnly Property FullEmailAddressField() As String
        End Interface

        ''' <summary>
        ''' Gets Member packager info;
        ''' </summary>
        ''' <remarks></remarks>
        Interface IMemberServicePackageInfo
            Property descriptionField() As String
            Property emailsField() As List(Of IMemberServiceEmailInfo)
            Property provisioningIdField() As String
            Property statusField() As String
            Property typeField() As String
            Property webspaceField() As String

            ''' <summary>
            ''' The security key list and the two limits below sit side by side. Nothing in the
            ''' interface keeps the list counts within MaxSecurityKeysAllowed or
            ''' MaxEmailsAllowed, so check the limits before adding.
            ''' </summary>
            Property SecurityKeys() As List(Of String)
            Property MaxSecurityKeysAllowed() As Integer
            Property MaxEmailsAllowed() As Integer
        End Interface

    End Interface

    ''' <summary>
    ''' This is a read-only message record. Messages reach callers through IAccount.Messages,
    ''' which also has no setter.
    ''' </summary>
    Interface IMessage
        ReadOnly Property Subject() As String
        ReadOnly Property SentDate() As Date
        ReadOnly Property Body() As String
    End Interface
    ''' <summary>
    ''' Gets Eligibility
    ''' </summary>
    ''' <remarks></remarks>
    Interface IEligibility
        ''' <summary>
        ''' Integer and Decimal cannot hold Nothing. The Specified flags are therefore the only
        ''' way to tell an unset 0 from a real 0 in BillingCycle and DepositAmountField.
        ''' CreditClassField is a string and has no flag.
        ''' </summary>
        Property AccountNumber() As String
        Property BillingCycle() As Integer
        Property BillingCycleFieldSpecified() As Boolean
        Property DepositAmountField() As Decimal
        Property DepositAmountFieldSpecified() As Boolean
        Property CreditClassField() As String
    End Interface

    ''' <summary>
    ''' Gets Bills
    ''' </summary>
    ''' <remarks></remarks>
    Interface IBill
        ''' <summary>
        ''' These are the read-only core fields of a bill.
        ''' </summary>
        ReadOnly Property AccountNumber() As String
        ReadOnly Property Description() As String
        ReadOnly Property DueDate() As Date
        ''' <summary>
        ''' DueUponReceipt and DueDate are separate members. A Date always holds some value, so
        ''' the flag is what marks a bill as payable on receipt.
        ''' </summary>
        ReadOnly Property DueUponReceipt() As Boolean
        ''' <summary>
        ''' Amount is a Decimal, so sums of currency amounts stay exact in base ten.
        ''' </summary>
        ReadOnly Property Amount() As Decimal
        ReadOnly Property Paid() As Boolean

        ''' <summary>
        ''' used only for ICOMS
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Property LastStatementDate_ICOMS_ONLY() As Date
        ''' <summary>
        ''' used only for ICOMS
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Property StatementDueDate_ICOMS_ONLY() As Date
        ''' <summary>
        ''' used only for ICOMS
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Property TotalStatementAmount_ICOMS_ONLY() As Decimal

        ''' <summary>
        ''' used only for CSG
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Property CurrentStatementDate_CSG_ONLY() As Date

        ''' <summary>
        ''' used only for CSG
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Property PaymentDueDate_CSG_ONLY() As Date

        ''' <summary>
        ''' used only for CSG
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Property DueDateDescription As String

        ''' <summary>
        ''' used for CSG = PAYABLE | CREDIT |OVERDUE | ZERO
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Property StatementBalance_CSG_ONLY As Decimal

        ''' <summary>
        ''' Unlike the read-only core above, the suffixed properties are writable, so they can
        ''' be filled after the bill is built.
        ''' </summary>
        Property CalculatedBalance_CSG_ONLY As Decimal

        ''' <summary>
        ''' The status is held as a free string, not an enum, so any status text is accepted at
        ''' this level.
        ''' </summary>
        Property CalculatedBalanceStatus_CSG_ONLY As String

        ''' <summary>
        ''' This is a writable flag set per bill, independent of Paid and Amount.
        ''' </summary>
        Property DisplayBillSummary As Boolean

    End Interface


    ''' <summary>
    ''' Gets Converted billing account for slit billing
    ''' </summary>
    ''' <remarks></remarks>
    Interface IConvertedBillingAccount
        ''' <summary>
        ''' Account numbers here are strings, so leading zeros are kept.
        ''' </summary>
        Property AccountID As String
        ''' <summary>
        ''' LinesOfBusiness is a single string, not a list. Any separator inside it is up to
        ''' whatever fills it.
        ''' </summary>
        Property LinesOfBusiness As String
        Property PreconversionParentAccountNumber As String
    End Interface


#End Region
End Interface
