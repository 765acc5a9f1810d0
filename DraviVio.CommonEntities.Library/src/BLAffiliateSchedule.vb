' Pairs a schedule type with a dictionary of install windows keyed by string, and exposes both
' read-only through IAffiliateSchedule. The dictionary passed in is stored as the same object, so
' adding, removing or changing windows through ScheduleWindow also changes the caller's
' dictionary.
Imports System.Collections.Generic
Imports DraviVio.CommonEntities.Library.Enumerations
<Serializable()> _
Public Class BLAffiliateSchedule
    Implements IAffiliateOrder.IAffiliateSchedule
    Private _type As DraviVio.CommonEntities.Library.Enumerations.ScheduleType
    Private _windows As Dictionary(Of String, IAffiliateOrder.IAffiliateScheduleWindow)
    Public Sub New(ByVal type As DraviVio.CommonEntities.Library.Enumerations.ScheduleType, ByVal scheduleWindows As Dictionary(Of String, IAffiliateOrder.IAffiliateScheduleWindow))
        Me._type = type
        Me._windows = scheduleWindows
    End Sub
    Public ReadOnly Property ScheduleWindow As Dictionary(Of String, IAffiliateOrder.IAffiliateScheduleWindow) Implements IAffiliateOrder.IAffiliateSchedule.ScheduleWindow
        Get
            Return Me._windows
        End Get
    End Property
    Public ReadOnly Property Type As DraviVio.CommonEntities.Library.Enumerations.ScheduleType Implements IAffiliateOrder.IAffiliateSchedule.Type
        Get
            Return Me._type
        End Get
    End Property
End Class
