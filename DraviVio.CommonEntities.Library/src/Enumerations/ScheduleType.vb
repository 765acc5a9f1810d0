' Values 1 to 7 carry two or three names each; CableAndHSD, Type4 and InternetAndTelevision all
' equal 4.
Namespace Enumerations
Public Enum ScheduleType
    Cable = 1
    HSD = 2
    Telephone = 3
    ''' <summary>
    ''' Combinations are plain numbers, not bit sums: Cable Or HSD gives 3, which is Telephone.
    ''' </summary>
    CableAndHSD = 4
    CableAndTelephone = 5
    HSDAndTelephone = 6
    All = 7
    Type1 = 1
    Type2 = 2
    Type3 = 3
    Type4 = 4
    Type5 = 5
    Type6 = 6
    Type7 = 7
    Television = 1
    Internet = 2
    Phone = 3
    InternetAndTelevision = 4
    TelevisionAndPhone = 5
    InternetAndPhone = 6
End Enum
End Namespace
