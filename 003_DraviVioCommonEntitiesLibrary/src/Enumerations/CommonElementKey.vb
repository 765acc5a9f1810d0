Namespace Enumerations
''' <summary>
''' Prefixes of the cart's keys: a bundle's ID starts with ItemType.Bundle, a plan's with
''' ItemType.ServicePlan and a feature's with ItemType.Feature, followed by the offer's own ID.
''' </summary>
Public Enum CommonElementKey
    Offer = 1
    ServicePlan = 2
    Feature = 4
End Enum
End Namespace
