' Describes the confirmation of one affiliate offer: the offer identifier, a confirmation built
' from an identifier and a follow-up message, a category, a schedule of install windows and an
' installation appointment. The constructor takes no appointment, so it stays Nothing until a
' caller assigns one through Appointment. Public properties let callers replace the schedule and
' appointment, while the interface reads the same fields through private read-only members.
Imports DraviVio.CommonEntities.Library.Enumerations

<Serializable()> _
Public Class BLAffiliateOrderConfirmation
    Implements IAffiliateOrder.IAffiliateOrderConfirmation
    Private _category As DraviVio.CommonEntities.Library.Enumerations.Category
    Private _schedules As IAffiliateOrder.IAffiliateSchedule
    ''' <summary>
    ''' Kept as the concrete installation type so the public property gives access to its setters,
    ''' while the interface member returns it under its interface type.
    ''' </summary>
    Private _appointment As BLAffiliateInstallation
    Private _offerID As String
    Private _orderConfirmation As IConfirmation
    Public Sub New(ByVal offerID As String, ByVal orderConfirmationID As String, ByVal followUpMessage As String, ByVal schedules As IAffiliateOrder.IAffiliateSchedule, ByVal category As DraviVio.CommonEntities.Library.Enumerations.Category)
        Me._schedules = schedules
        Me._category = category
        Me._appointment = Me.Appointment
        Me._offerID = offerID
        ' Wraps the confirmation identifier and the follow-up message in a new BLConfirmation,
        ' which Confirmation returns.
        Me._orderConfirmation = New BLConfirmation(orderConfirmationID, followUpMessage)
    End Sub
    Public ReadOnly Property OfferID As String
        Get
            Return _offerID
        End Get
    End Property
    Public ReadOnly Property Confirmation As IConfirmation Implements IAffiliateOrder.IAffiliateOrderConfirmation.Confirmation
        Get
            Return Me._orderConfirmation
        End Get
    End Property

    Public Property Schedules As IAffiliateOrder.IAffiliateSchedule
        Set(value As IAffiliateOrder.IAffiliateSchedule)
            Me._schedules = value
        End Set
        Get
            Return Me._schedules
        End Get
    End Property

    Public Property Appointment As BLAffiliateInstallation
        Set(value As BLAffiliateInstallation)
            Me._appointment = value
        End Set
        Get
            Return Me._appointment
        End Get
    End Property

    Public ReadOnly Property ConfirmationCategory As DraviVio.CommonEntities.Library.Enumerations.Category Implements IAffiliateOrder.IAffiliateOrderConfirmation.ConfirmationCategory
        Get
            Return Me._category
        End Get
    End Property

    Private ReadOnly Property IAffiliateOrder_IAffiliateOrderConfirmation_Schedules As IAffiliateOrder.IAffiliateSchedule Implements IAffiliateOrder.IAffiliateOrderConfirmation.Schedules
        Get
            Return Me._schedules
        End Get
    End Property

    ''' <summary>
    ''' Returns the stored BLAffiliateInstallation as an IAffiliateAppointment, which is Nothing
    ''' until Appointment is set.
    ''' </summary>
    Private ReadOnly Property IAffiliateOrder_IAffiliateOrderConfirmation_Appointment As IAffiliateOrder.IAffiliateAppointment Implements IAffiliateOrder.IAffiliateOrderConfirmation.Appointment
        Get
            Return Me._appointment
        End Get
    End Property
End Class
