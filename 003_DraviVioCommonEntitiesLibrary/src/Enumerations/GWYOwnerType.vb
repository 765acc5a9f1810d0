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
End Enum
End Namespace
