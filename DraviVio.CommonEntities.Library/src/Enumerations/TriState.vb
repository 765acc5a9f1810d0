' Three states as 1, 2 and 4; zero, the default, is none of them.
Namespace Enumerations
Public Enum TriState
    [True] = 1
    [False] = 2
    Unspecified = 4
End Enum
End Namespace
