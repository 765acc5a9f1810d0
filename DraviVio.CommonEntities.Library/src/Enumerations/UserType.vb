' User roles as powers of two, 1 to 16, so roles can be Or-combined.
Namespace Enumerations
Public Enum UserType
    Visitor = 1
    Administrator = 2
    Author = 4
    NationalAccount = 8
    ThirdPartyVendor = 16
End Enum
End Namespace
