' Bundle 1, ServicePlan 2 and Feature 4 match the same names in OwnerType.
Namespace Enumerations
Public Enum ItemType
    Bundle = 1
    ServicePlan = 2
    Feature = 4
End Enum
End Namespace
