' Feature kinds 1 to 13, each distinct; Package is 8 and Promotion 9, unlike FeatureType's 9 and
' 11.
Namespace Enumerations
Public Enum GWYFeatureType
    IsIncluded = 1
    IsOptional = 2
    IsPlaceholder = 3
    IsCustomization = 4
    NotSpecified = 5
    Equipment = 6
    ItemGroup = 7
    Package = 8
    Promotion = 9
    RateCard = 10
    UNDEFINED = 11
    NonCustomization = 12
    Required = 13
End Enum
End Namespace
