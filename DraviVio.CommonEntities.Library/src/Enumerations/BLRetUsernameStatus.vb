' Status codes with None at zero, so an unset value reads as None, and [Error] negative.
Namespace Enumerations
Public Enum BLRetUsernameStatus
    Success = 1
    Mutliple = 2
    None = 0
    [Error] = -1
End Enum
End Namespace
