Namespace Enumerations
''' <summary>
''' Combinations are separate values, not flags: Cable Or HSD is 3, which reads as Telephone, not
''' CableAndHSD.
''' </summary>
Public Enum ScheduleType
    Cable = 1
    HSD = 2
    Telephone = 3
    CableAndHSD = 4
    CableAndTelephone = 5
    HSDAndTelephone = 6
    All = 7
End Enum
End Namespace
