''' <summary>
''' Read-only order result holding one confirmation entry per Category key. Category gives several
''' names one value, so Cable and BasicCable, both 1, are the same dictionary key. Each entry
''' combines a confirmation, a schedule and an appointment; a schedule has a ScheduleType and
''' string-keyed windows, each with date, start and end time as strings and a selected flag. The
''' appointment carries its own confirmation plus install date, start and end time as strings. The
''' nested IELOA stands apart: read-only strings ending in Field for user, name, affiliate,
''' security, status and reason details, with wTNsField a string array.
''' </summary>
Public Interface IOrder
    ReadOnly Property Confirmations() As Dictionary(Of Enumerations.Category, IOrderConfirmation)

    Interface IOrderConfirmation
        ReadOnly Property Confirmation() As IConfirmation
        ReadOnly Property Schedules() As ISchedule
        ReadOnly Property Appointment() As IAppointment
    End Interface

    Interface ISchedule
        ReadOnly Property Type() As Enumerations.ScheduleType
        ReadOnly Property ScheduleWindow() As Dictionary(Of String, IScheduleWindow)
    End Interface

    Interface IScheduleWindow
        ReadOnly Property ID() As String
        ReadOnly Property ScheduleDate() As String
        ReadOnly Property StartTime() As String
        ReadOnly Property EndTime() As String
        ReadOnly Property IsSelected() As Boolean
    End Interface

    Interface IAppointment
        ReadOnly Property Confirmation() As IConfirmation
        ReadOnly Property InstallDate() As String
        ReadOnly Property StartTime() As String
        ReadOnly Property EndTime() As String
    End Interface

    Interface IELOA

        ReadOnly Property userIDField() As String

        ReadOnly Property passwordField() As String

        ReadOnly Property eLOANameField() As String

        ReadOnly Property versionField() As String

        ReadOnly Property dNISField() As String

        ReadOnly Property telephoneNbrField() As String

        ReadOnly Property firstNameField() As String

        ReadOnly Property lastNameField() As String

        ReadOnly Property affiliateIDField() As String

        ReadOnly Property affiliateNameField() As String

        ReadOnly Property affiliateTypeField() As String

        ReadOnly Property decisionMakerField() As String

        ReadOnly Property securityTypeField() As String

        ReadOnly Property securityValueField() As String

        ReadOnly Property localField() As String

        ReadOnly Property localTollField() As String

        ReadOnly Property longDistanceField() As String

        ReadOnly Property e911Field() As String

        ReadOnly Property statusField() As String

        ReadOnly Property reasonCodeField() As String

        ReadOnly Property wTNsField() As String()

    End Interface

End Interface
