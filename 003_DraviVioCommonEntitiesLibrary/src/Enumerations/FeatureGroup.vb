Namespace Enumerations
''' <summary>
''' Prefix of a feature's key (as ItemType.Feature) before the customization ID of the group.
''' </summary>
Public Enum FeatureGroup
    SocialSecurity = 4
End Enum
End Namespace
