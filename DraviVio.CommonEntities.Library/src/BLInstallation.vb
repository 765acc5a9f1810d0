''' <summary>
''' Holds one installation appointment: an ID, a confirmation built from a number and message, and
''' the install date and start and end times as plain strings with no parsing or checking. The
''' public read-write properties and the private IAppointment implementations read the same fields,
''' so a time changed through StartTime, EndTime or InstallDate is what the interface then reports,
''' while the interface itself only reads.
''' </summary>
<Serializable()> _
Public Class BLInstallation
    Implements IOrder.IAppointment

#Region "Private Members"
    Private m_id As String
    Private m_confirmation As IConfirmation
    Private m_starttime As String
    Private m_endtime As String
    Private m_date As String

#End Region

#Region "Constructors"
    ''' <summary>
    ''' The install date comes before the start and end times here, whereas BLScheduleWindow takes
    ''' the date last; the confirmation pair goes to BLConfirmation as number then message.
    ''' </summary>
    Public Sub New(ByVal id As String, ByVal confirmationNumber As String, ByVal message As String, ByVal installDate As String, ByVal startTime As String, ByVal endTime As String)
        m_id = id
        m_confirmation = New BLConfirmation(confirmationNumber, message)
        m_date = installDate
        m_starttime = startTime
        m_endtime = endTime
    End Sub
#End Region

#Region "Public Properties"

    ''' <summary>
    ''' Not part of IAppointment, so it is reachable only through the class type.
    ''' </summary>
    Public ReadOnly Property ID() As String
        Get
            Return m_id
        End Get
    End Property

    Public ReadOnly Property Confirmation() As IConfirmation Implements IOrder.IAppointment.Confirmation
        Get
            Return m_confirmation
        End Get
    End Property

    Public Property StartTime() As String
        Get
            Return m_starttime
        End Get
        Set(ByVal Value As String)
            m_starttime = Value
        End Set
    End Property

    Public Property EndTime() As String
        Get
            Return m_endtime
        End Get
        Set(ByVal Value As String)
            m_endtime = Value
        End Set
    End Property

    Public Property InstallDate() As String
        Get
            Return m_date
        End Get
        Set(ByVal Value As String)
            m_date = Value
        End Set
    End Property

#End Region

#Region "IMPLEMENTATION IAppointment"

    Private ReadOnly Property IAppointmentInterface_EndTime() As String Implements IOrder.IAppointment.EndTime
        Get
            Return m_endtime
        End Get
    End Property

    Private ReadOnly Property IAppointmentInterface_InstallDate() As String Implements IOrder.IAppointment.InstallDate
        Get
            Return m_date
        End Get
    End Property

    Private ReadOnly Property IAppointmentInterface_StartTime() As String Implements IOrder.IAppointment.StartTime
        Get
            Return m_starttime
        End Get
    End Property

#End Region

End Class
