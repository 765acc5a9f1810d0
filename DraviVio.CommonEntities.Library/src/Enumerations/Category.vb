Namespace Enumerations
''' <summary>
''' Used as the key of IOrder.Confirmations; UnSpecified is 4, so a default 0 is not UnSpecified.
''' </summary>
Public Enum Category
    Cable = 1
    HSD = 2
    Telephoney = 3
    UnSpecified = 4
    ' Analog prefixes service plan IDs (BLServicePlan.ID), which callers look up as ItemType.ServicePlan & ID.
    Analog = 2
    Data = 5
    DigitalCable = 6
    Internet = 7
    Video = 8
    Voice = 9
    Telephony = 3
    ' The order managers' names: Cable, HSD and Telephoney plans get install schedules of their own;
    ' bundles (always UnSpecified) and offers not in the cart are NoAppointment.
    BasicCable = 1
    PremiumCable = 2
    Equipment = 3
    NoAppointment = 4
    Bundle = 13
End Enum
End Namespace
