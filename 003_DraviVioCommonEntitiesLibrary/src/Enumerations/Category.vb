Namespace Enumerations
''' <summary>
''' Used as the key of IOrder.Confirmations; UnSpecified is 4, so a default 0 is not UnSpecified.
''' </summary>
Public Enum Category
    Cable = 1
    HSD = 2
    Telephoney = 3
    UnSpecified = 4
End Enum
End Namespace
