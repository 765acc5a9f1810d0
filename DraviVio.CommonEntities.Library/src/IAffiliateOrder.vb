''' <summary>
''' Read-only shape of an affiliate order's results: a list of confirmations, each bundling an
''' IConfirmation, one schedule, one installation appointment and a category. A schedule holds
''' windows keyed by String, and each window reports its date, time span and whether it is selected.
''' AffiliateOrderClient hands these back through GetOrderConfirmations, GetSchedule and
''' GetAppointments.
''' </summary>
Public Interface IAffiliateOrder

    ''' <summary>
    ''' Gets order confirmations
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property Confirmations() As List(Of IAffiliateOrderConfirmation)


    Interface IAffiliateOrderConfirmation
        ReadOnly Property Confirmation() As IConfirmation
        ReadOnly Property Schedules() As IAffiliateSchedule
        ReadOnly Property Appointment() As IAffiliateAppointment
        ReadOnly Property ConfirmationCategory() As Enumerations.Category
    End Interface

    ''' <summary>
    ''' gets schedules
    ''' </summary>
    ''' <remarks></remarks>
    Interface IAffiliateSchedule
        ReadOnly Property Type() As Enumerations.ScheduleType
        ''' <summary>
        ''' Windows are keyed by a String, and each window also exposes its own ID.
        ''' </summary>
        ReadOnly Property ScheduleWindow() As Dictionary(Of String, IAffiliateScheduleWindow)
    End Interface

    ''' <summary>
    ''' Gets schedule Window
    ''' </summary>
    ''' <remarks></remarks>
    Interface IAffiliateScheduleWindow
        ReadOnly Property ID() As String
        ''' <summary>
        ''' Dates and times are Strings, not DateTime, so comparing them needs parsing first.
        ''' </summary>
        ReadOnly Property ScheduleDate() As String
        ReadOnly Property StartTime() As String
        ReadOnly Property EndTime() As String
        ReadOnly Property IsSelected() As Boolean
    End Interface

    ''' <summary>
    ''' Gets Installation Appointments
    ''' </summary>
    ''' <remarks></remarks>
    Interface IAffiliateAppointment
        ReadOnly Property Confirmation() As IConfirmation
        ReadOnly Property InstallDate() As String
        ReadOnly Property StartTime() As String
        ReadOnly Property EndTime() As String
    End Interface

End Interface
