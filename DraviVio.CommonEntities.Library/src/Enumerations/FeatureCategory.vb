' Feature categories numbered 1 to 31 with no gaps or repeats, so each value has exactly one name.
Namespace Enumerations
Public Enum FeatureCategory
    Premium = 1
    Installation = 2
    Software = 3
    HDUpgrade = 4
    DataEquipment = 5
    DataFeature = 6
    VoiceEquipment = 7
    VoiceFeature = 8
    VideoEquipment = 9
    VideoFeature = 10
    Deposit = 11
    Other = 12
    Hours = 13
    Extras = 14
    ExtraHours = 15
    HDPackage = 16
    PhoneEquipment = 17
    ''' <summary>
    ''' UNDEFINED sits at 18 mid-list, not at zero, so a default field is unnamed rather than
    ''' UNDEFINED.
    ''' </summary>
    UNDEFINED = 18
    Video = 19
    PhoneHomeServices = 20
    Internet = 21
    HBO = 22
    DVR = 23
    BasicCableEquipment = 24
    PremiumCableEquipment = 25
    Phone = 26
    HSI = 27
    HardwareIS = 28
    TVOptions = 29
    SecondCordless = 30
    ExtTV = 31
End Enum
End Namespace
