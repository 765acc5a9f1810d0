' Owner kinds 1 to 16, each distinct; Other 3 and RennotorMessages 5 fill the gaps, so the values
' are not bit flags.
Namespace Enumerations
Public Enum OwnerType
    Bundle = 1
    ServicePlan = 2
    Feature = 4
    Other = 3
    RennotorMessages = 5
    ZipCode = 6
    Affiliate = 7
    Agent = 8
    EPGID = 9
    OCID = 10
    Rennotor = 11
    SCID = 12
    Shopper = 13
    Store = 14
    Subscriber = 15
    BusinessLogic = 16
End Enum
End Namespace
