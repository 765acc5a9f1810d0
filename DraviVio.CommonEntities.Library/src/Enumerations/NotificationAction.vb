' Add 1 or Remove 2, as INotification.Action reports.
Namespace Enumerations
Public Enum NotificationAction
    Add = 1
    Remove = 2
End Enum
End Namespace
