' A single item kind, WireMaintenance 1; every other value, zero included, is unnamed.
Namespace Enumerations
Public Enum ExceptionalItemType
    WireMaintenance = 1
End Enum
End Namespace
