Namespace Enumerations
''' <summary>
''' Powers of two from 1 to 16; Localized Or Authenticated is 12, which names no single member.
''' </summary>
Public Enum UserStatus
    UnIdentified = 1
    Arealized = 2
    Localized = 4
    Authenticated = 8
    Identified = 16
End Enum
End Namespace
