' Two dependency kinds, Composition 1 and Association 2; zero is unnamed.
Namespace Enumerations
Public Enum DepedencyType
    Composition = 1
    Association = 2
End Enum
End Namespace
