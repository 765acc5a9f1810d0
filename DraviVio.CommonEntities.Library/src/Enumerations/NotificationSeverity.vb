' Message 1 or error 2, as INotification.Severity reports.
Namespace Enumerations
Public Enum NotificationSeverity
    IsMessage = 1
    IsError = 2
End Enum
End Namespace
