' Item kinds 1 to 9, each distinct; [Option] is bracketed as a keyword.
Namespace Enumerations
Public Enum GwyItemType
    Bundle = 1
    ServicePlan = 2
    Included = 3
    Feature = 4
    Customization = 5
    Choice = 6
    Item = 7
    ItemGroup = 8
    [Option] = 9
End Enum
End Namespace
