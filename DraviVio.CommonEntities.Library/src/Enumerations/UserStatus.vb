' Status values as distinct powers of two from 1 to 8388608, so one Integer can hold several
' Or-combined flags; Authenticated Or ExistingCustomer is 8 + 2048 = 2056, and zero matches none.
Namespace Enumerations
Public Enum UserStatus
    UnIdentified = 1
    Arealized = 2
    Localized = 4
    Authenticated = 8
    Identified = 16
    ACTIVE_EXISTINGAPI = 32
    ACTIVE_RENNOTOR_NON_REGISTERED = 64
    AccountCreationFirstPass = 128
    AccountCreationSecondPass = 256
    Anonymous = 512
    EBSServiceable = 1024
    ExistingCustomer = 2048
    NotCreated = 4096
    NotRegisteredNotValidated = 8192
    Paid = 16384
    PendingPayment = 32768
    PendingProvisioning = 65536
    Unknown = 131072
    VerifiedEntitled = 262144
    active = 524288
    view = 1048576
    Member = 2097152
    SessionRestart = 4194304
    QuerySelected = 8388608
End Enum
End Namespace
