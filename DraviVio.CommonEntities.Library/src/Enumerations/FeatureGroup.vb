Namespace Enumerations
''' <summary>
''' Prefix of a feature's key (as ItemType.Feature), before the customization or choice ID.
''' </summary>
Public Enum FeatureGroup
    SocialSecurity = 4
    PSelect = 4
End Enum
End Namespace
