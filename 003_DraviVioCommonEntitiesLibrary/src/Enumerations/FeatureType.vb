Namespace Enumerations
''' <summary>
''' Used by ISubCartItem; NotSpecified is 5, so a default-initialised 0 is distinct from it.
''' </summary>
Public Enum FeatureType
    IsIncluded = 1
    IsOptional = 2
    IsPlaceholder = 3
    IsCustomization = 4
    NotSpecified = 5
End Enum
End Namespace
