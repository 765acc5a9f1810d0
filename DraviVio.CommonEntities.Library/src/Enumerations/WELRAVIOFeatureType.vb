' Number 1 and Selection 2, the reverse of the same names in InputType.
Namespace Enumerations
Public Enum WELRAVIOFeatureType
    Number = 1
    Selection = 2
End Enum
End Namespace
