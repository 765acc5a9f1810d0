''' <summary>
''' Groups what one offer's order produced: the offer ID, a confirmation built from an ID and a
''' follow-up message, the available schedules and an installation appointment. The public
''' properties and the private IOrderConfirmation implementations share the same fields.
''' </summary>
<Serializable()> _
Public Class BLOrderConfirmation
    Implements IOrder.IOrderConfirmation

#Region "Private Members"
    Private m_schedules As IOrder.ISchedule
    Private m_appointment As BLInstallation
    Private m_offerID As String
    Private m_orderConfirmation As IConfirmation
#End Region

#Region "Constructors"
    Public Sub New(ByVal offerID As String, ByVal orderConfirmationID As String, ByVal followUpMessage As String, ByVal schedules As IOrder.ISchedule)
        m_schedules = schedules
        ' The Appointment getter only returns m_appointment, which is still Nothing at this point,
        ' so a new instance has no appointment until Appointment is assigned.
        m_appointment = Me.Appointment
        m_offerID = offerID
        m_orderConfirmation = New BLConfirmation(orderConfirmationID, followUpMessage)
    End Sub
#End Region

#Region "Public Properties"

    Public ReadOnly Property OfferID() As String
        Get
            Return m_offerID
        End Get
    End Property

    Public ReadOnly Property Confirmation() As IConfirmation Implements IOrder.IOrderConfirmation.Confirmation
        Get
            Return m_orderConfirmation
        End Get
    End Property

    Public Property Schedules() As IOrder.ISchedule
        Get
            Return m_schedules
        End Get
        Set(ByVal Value As IOrder.ISchedule)
            m_schedules = Value
        End Set
    End Property

    Public Property Appointment() As BLInstallation
        Get
            Return m_appointment
        End Get
        Set(ByVal Value As BLInstallation)
            m_appointment = Value
        End Set
    End Property

#End Region

#Region "IMPLEMENTATION IOrderConfirmation"

    Private ReadOnly Property IOrderConfirmationInterface_Schedules() As IOrder.ISchedule Implements IOrder.IOrderConfirmation.Schedules
        Get
            Return m_schedules
        End Get
    End Property

    ''' <summary>
    ''' BLInstallation implements IAppointment, so the stored object is returned as that interface
    ''' without conversion; the result is Nothing if Appointment was never set.
    ''' </summary>
    Private ReadOnly Property IOrderConfirmationInterface_Appointment() As IOrder.IAppointment Implements IOrder.IOrderConfirmation.Appointment
        Get
            Return m_appointment
        End Get
    End Property

#End Region

End Class
