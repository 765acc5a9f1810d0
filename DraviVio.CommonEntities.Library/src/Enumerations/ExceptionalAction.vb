' Two action kinds, OnePerOrder 1 and Behavior 2; zero is unnamed.
Namespace Enumerations
Public Enum ExceptionalAction
    OnePerOrder = 1
    Behavior = 2
End Enum
End Namespace
