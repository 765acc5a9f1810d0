' Repeats BLServiceType's names and values 1 to 9, adds four more, and has no zero None.
Namespace Enumerations
Public Enum ServiceType
    Basic = 1
    Digital = 2
    HDTV = 3
    DVR = 4
    VOD = 5
    HSD = 6
    Telephony = 7
    NotSpecified = 8
    Data = 9
    UNDEDINED = 10
    UnKnown = 11
    Feature = 12
    Plan = 13
End Enum
End Namespace
