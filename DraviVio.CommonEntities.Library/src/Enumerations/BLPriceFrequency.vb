' Marks a price as charged once or monthly, as ISubCartItem.PriceFrequency reports.
Namespace Enumerations
Public Enum BLPriceFrequency
    OneTime = 1
    Monthly = 2
End Enum
End Namespace
