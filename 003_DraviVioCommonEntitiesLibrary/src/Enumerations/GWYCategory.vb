Namespace Enumerations
''' <summary>
''' Same names and numbers as Category, 1 to 4; UnSpecified is 4, not the default 0.
''' </summary>
Public Enum GWYCategory
    Cable = 1
    HSD = 2
    Telephoney = 3
    UnSpecified = 4
End Enum
End Namespace
