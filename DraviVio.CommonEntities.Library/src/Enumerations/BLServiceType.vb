' Service kinds with None at zero, so an unset field reads as None.
Namespace Enumerations
Public Enum BLServiceType
    None = 0
    Basic = 1
    Digital = 2
    HDTV = 3
    DVR = 4
    VOD = 5
    HSD = 6
    Telephony = 7
    NotSpecified = 8
    Data = 9
End Enum
End Namespace
