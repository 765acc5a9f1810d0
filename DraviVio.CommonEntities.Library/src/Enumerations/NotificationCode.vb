' Result codes as distinct powers of two from 1 to 65536, so codes can be Or-combined and tested
' with And; NewBundle Or ChangeBundle is 4 + 16 = 20.
Namespace Enumerations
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
    Dobule = 512
    RemovedServicePlanDueToConflict = 1024
    SelectedBundle = 2048
    SelectedBundleServicePlan = 4096
    TvOptionsExceeded = 8192
    UpdatedBundle = 16384
    ItemAddedIntoCart = 32768
    NotificationNotApplicable = 65536
End Enum
End Namespace
