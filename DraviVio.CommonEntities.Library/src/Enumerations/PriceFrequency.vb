' Adds RECURRING 3 to the OneTime and Monthly values of BLPriceFrequency.
Namespace Enumerations
Public Enum PriceFrequency
    OneTime = 1
    Monthly = 2
    RECURRING = 3
End Enum
End Namespace
