' Read-only notice of an add or remove: its source, the from and to targets, a NotificationCode
' result and a message-or-error severity.
Imports DraviVio.CommonEntities.Library.Enumerations

Public Interface INotification
    ReadOnly Property Action() As NotificationAction
    ReadOnly Property Source() As String
    ReadOnly Property FromTarget() As String
    ReadOnly Property ToTarget() As String
    ReadOnly Property ResultCode() As NotificationCode
    ReadOnly Property Severity() As NotificationSeverity
End Interface
