Namespace Enumerations
''' <summary>
''' Lower numbers are more severe, Catastrophic 1 to CanIgnore 6, so a smaller value means a worse
''' level.
''' </summary>
Public Enum ExceptionSeverity
    Catastrophic = 1
    Fatal = 2
    High = 3
    Medium = 4
    Low = 5
    CanIgnore = 6
End Enum
End Namespace
