Namespace Enumerations
''' <summary>
''' Other is 3 and RennotorMessages 5, not powers of two, so values must not be combined with Or.
''' </summary>
Public Enum GWYOwnerType
    Bundle = 1
    ServicePlan = 2
    Feature = 4
    Other = 3
    RennotorMessages = 5
    Affiliate = 6
    Rennotor = 7
    Shopper = 8
    Store = 9
    Subscriber = 10
End Enum
End Namespace
