Namespace Enumerations
''' <summary>
''' Prefixes of the cart's keys as the order manager reads them: an ordered offer is looked up in
''' the cart as Offer and the offer's own ID (a plan, ItemType.ServicePlan), any other offer is taken
''' as ServicePlan and its ID (a bundle, ItemType.Bundle); a feature's key starts with Feature.
''' </summary>
Public Enum CommonElementKey
    Offer = 2
    ServicePlan = 1
    Feature = 4
End Enum
End Namespace
