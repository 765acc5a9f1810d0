' Categories 1 to 14, with Telephony reusing Telephoney's 3, so both names compare equal.
Namespace Enumerations
Public Enum GWYCategory
    Cable = 1
    HSD = 2
    Telephoney = 3
    UnSpecified = 4
    Data = 5
    Phone = 6
    UNDEFINED = 7
    Video = 8
    Voice = 9
    Telephony = 3
    Internet = 10
    HBO = 11
    DVR = 12
    Bundle = 13
    Other = 14
End Enum
End Namespace
