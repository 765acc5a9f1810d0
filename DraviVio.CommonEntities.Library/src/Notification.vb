' Records one notification, which other code reads back through the read-only properties of
' INotification. It can be filled in two steps: SetMessageInput records the action and source,
' then SetMessageResult adds the targets, code and severity. SetMessage does both at once and
' parses the code from a string. ClearMessage resets only the three strings, so an instance can be
' reused.
Imports System
Imports DraviVio.CommonEntities.Library.Enumerations

<Serializable()> _
Public Class Notification
    Implements INotification


#Region "Private Fields"

    Private actionItem As NotificationAction
    Private nSource As String
    Private toItem As String
    Private fromItem As String
    Private rCode As NotificationCode
    Private rSeverity As NotificationSeverity

#End Region
#Region "Pubic constructor"

    ''' <summary>
    ''' The strings start as String.Empty, not Nothing; action, code and severity keep their enums'
    ''' zero values.
    ''' </summary>
    Public Sub New()

        nSource = String.Empty
        toItem = String.Empty
        fromItem = String.Empty
    End Sub
    ''' <summary>
    ''' Severity is not taken here and stays at its zero value; both targets stay empty.
    ''' </summary>
    Public Sub New(ByVal action As NotificationAction, ByVal source As String, ByVal resultcode As NotificationCode)

        nSource = String.Empty
        toItem = String.Empty
        fromItem = String.Empty
        actionItem = action
        nSource = source
        rCode = resultcode
    End Sub

#End Region
#Region "Public Property"

    Public ReadOnly Property Action() As NotificationAction Implements INotification.Action
        Get
            Return actionItem
        End Get
    End Property
    Public ReadOnly Property Source() As String Implements INotification.Source
        Get
            Return nSource
        End Get
    End Property
    Public ReadOnly Property ResultCode() As NotificationCode Implements INotification.ResultCode
        Get
            Return rCode
        End Get
    End Property
    Public ReadOnly Property FromTarget() As String Implements INotification.FromTarget
        Get
            Return fromItem
        End Get
    End Property
    Public ReadOnly Property ToTarget() As String Implements INotification.ToTarget
        Get
            Return toItem
        End Get
    End Property
    Public ReadOnly Property Severity() As NotificationSeverity Implements INotification.Severity
        Get
            Return rSeverity
        End Get
    End Property

#End Region
#Region "Public method"

    ''' <summary>
    ''' Action, result code and severity are left as they were, so a reused instance keeps reporting
    ''' the previous ones until a Set method replaces them.
    ''' </summary>
    Public Sub ClearMessage()
        nSource = String.Empty
        fromItem = String.Empty
        toItem = String.Empty
    End Sub
    Public Sub SetMessage(ByVal action As NotificationAction, ByVal source As String, ByVal fItem As String, ByVal tItem As String, ByVal Code As String, ByVal severity As NotificationSeverity)
        actionItem = action
        nSource = source
        fromItem = fItem
        toItem = tItem
        ' Enum.Parse accepts a member name or a numeric string and is case-sensitive. An unknown
        ' name, an empty string or Nothing throws after the four fields above have already been
        ' changed, which leaves a partial update.
        rCode = CType([Enum].Parse(GetType(NotificationCode), Code), NotificationCode)
        rSeverity = severity
    End Sub
    Public Sub SetMessageInput(ByVal action As NotificationAction, ByVal source As String)
        actionItem = action
        nSource = source
    End Sub
    ''' <summary>
    ''' Fills in the fields that SetMessageInput leaves alone; the two methods never overwrite each
    ''' other's fields.
    ''' </summary>
    Public Sub SetMessageResult(ByVal fItem As String, ByVal tItem As String, ByVal code As NotificationCode, ByVal severity As NotificationSeverity)
        fromItem = fItem
        toItem = tItem
        rCode = code
        rSeverity = severity
    End Sub

#End Region
End Class
