' Input kinds as bit values with NONE at zero, so Or-combined sets are tested with And.
Namespace Enumerations
Public Enum GwyCustomizationInputType
    Selection = 1
    Number = 2
    Text = 4
    Other = 8
    UNDEFINED = 16
    NONE = 0
End Enum
End Namespace
