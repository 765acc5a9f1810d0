Namespace Enumerations
''' <summary>
''' Powers of two up to 256, so codes can be joined with Or: NewBundle Or ChangeBundle is 20.
''' </summary>
Public Enum NotificationCode
    Success = 1
    NewServicePlan = 2
    NewBundle = 4
    ChangeServicePlan = 8
    ChangeBundle = 16
    RemoveBundle = 32
    RemoveCustomizationByServicePlan = 64
    CannotAddCustomization = 128
    LocalizationChanged = 256
End Enum
End Namespace
