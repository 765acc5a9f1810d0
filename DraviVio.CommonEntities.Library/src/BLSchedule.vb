''' <summary>
''' Pairs a schedule type with its windows keyed by string. The constructor keeps the caller's
''' dictionary itself, so windows added or removed there later appear through ScheduleWindow, though
''' neither value can be replaced after construction.
''' </summary>
<Serializable()> _
Public Class BLSchedule
    Implements IOrder.ISchedule
    Private m_type As Enumerations.ScheduleType
    Private m_windows As Dictionary(Of String, IOrder.IScheduleWindow)

#Region "Constructors"
    Public Sub New(ByVal type As Enumerations.ScheduleType, ByVal scheduleWindows As Dictionary(Of String, IOrder.IScheduleWindow))
        m_type = type
        m_windows = scheduleWindows
    End Sub
#End Region

#Region "Public Properties"
    Public ReadOnly Property ScheduleWindow() As System.Collections.Generic.Dictionary(Of String, IOrder.IScheduleWindow) _
    Implements IOrder.ISchedule.ScheduleWindow
        Get
            Return m_windows
        End Get
    End Property

    Public ReadOnly Property Type() As Enumerations.ScheduleType Implements IOrder.ISchedule.Type
        Get
            Return m_type
        End Get
    End Property
#End Region

End Class
