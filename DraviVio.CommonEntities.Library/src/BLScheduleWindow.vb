''' <summary>
''' Describes one offered time slot: an ID, start and end times and a date, all plain strings, plus
''' a selection flag that starts False. The flag is written only through the write-only Selected and
''' read through IsSelected.
''' </summary>
<Serializable()> _
Public Class BLScheduleWindow
    Implements IOrder.IScheduleWindow

#Region "Private Members"
    Private m_selected As Boolean
    Private m_startTime As String
    Private m_endTime As String
    Private m_id As String
    Private m_installDate As String
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Parameters come in the order ID, start, end, date, unlike BLInstallation where the date
    ''' precedes the times.
    ''' </summary>
    Public Sub New(ByVal id As String, ByVal startTime As String, ByVal endTime As String, ByVal installDate As String)
        m_id = id
        m_startTime = startTime
        m_endTime = endTime
        m_installDate = installDate
    End Sub
#End Region


#Region "Public Properties"
    Public ReadOnly Property EndTime() As String Implements IOrder.IScheduleWindow.EndTime
        Get
            Return m_endTime
        End Get
    End Property
    ''' <summary>
    ''' Returns the value passed to the constructor as installDate.
    ''' </summary>
    Public ReadOnly Property ScheduleDate() As String Implements IOrder.IScheduleWindow.ScheduleDate
        Get
            Return m_installDate
        End Get
    End Property

    Public ReadOnly Property ID() As String Implements IOrder.IScheduleWindow.ID
        Get
            Return m_id
        End Get
    End Property

    Public ReadOnly Property IsSelected() As Boolean Implements IOrder.IScheduleWindow.IsSelected
        Get
            Return m_selected
        End Get
    End Property

    Public ReadOnly Property StartTime() As String Implements IOrder.IScheduleWindow.StartTime
        Get
            Return m_startTime
        End Get
    End Property

    ''' <summary>
    ''' The only way to change the flag; every other value is fixed at construction.
    ''' </summary>
    Public WriteOnly Property Selected() As Boolean
        Set(ByVal Value As Boolean)
            m_selected = Value
        End Set
    End Property
#End Region

End Class
