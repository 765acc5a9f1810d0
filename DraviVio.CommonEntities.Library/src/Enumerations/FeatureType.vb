' Feature kinds numbered 1 to 20, each value distinct; zero is unnamed.
Namespace Enumerations
Public Enum FeatureType
    IsIncluded = 1
    IsOptional = 2
    IsPlaceholder = 3
    IsCustomization = 4
    NotSpecified = 5
    Equipment = 6
    ItemGroup = 7
    ''' <summary>
    ''' Option is a Visual Basic keyword, hence the brackets; callers write FeatureType.Option.
    ''' </summary>
    [Option] = 8
    Package = 9
    Placeholder = 10
    Promotion = 11
    RateCard = 12
    ServicePlan = 13
    Feature = 14
    Ok2TransactService = 15
    WELRAVIOOptOut = 16
    LeafLevel = 17
    Parent2 = 18
    GroupOther = 19
    ItemChoice = 20
End Enum
End Namespace
