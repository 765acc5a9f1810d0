''' <summary>
''' Holds one scheduled installation appointment: an identifier, a confirmation built from a number
''' and a message, and date, start and end strings kept exactly as given, with no parsing. The
''' public properties let callers change the date and times after construction. The interface sees
''' them as read-only through private members that read the same fields, so a later change shows
''' through both views.
''' </summary>
<Serializable()> _
Public Class BLAffiliateInstallation
    Implements IAffiliateOrder.IAffiliateAppointment
    Private _id As String
    Private _confirmation As IConfirmation
    Private _starttime As String
    Private _endtime As String
    Private _date As String
    Public Sub New(ByVal id As String, ByVal confirmationNumber As String, ByVal message As String, _
        ByVal installDate As String, ByVal startTime As String, ByVal endTime As String)
        Me._id = id
        ' The number and message are wrapped in a new BLConfirmation here, so callers reach them
        ' only through Confirmation and cannot replace that object afterwards.
        Me._confirmation = New BLConfirmation(confirmationNumber, message)
        Me._date = installDate
        Me._starttime = startTime
        Me._endtime = endTime
    End Sub
    Public ReadOnly Property ID As String
        Get
            Return Me._id
        End Get
    End Property
    Public ReadOnly Property Confirmation As IConfirmation Implements IAffiliateOrder.IAffiliateAppointment.Confirmation
        Get
            Return Me._confirmation
        End Get
    End Property

    Public Property StartTime As String
        Get
            Return Me._starttime
        End Get
        Set(ByVal value As String)
            Me._starttime = value
        End Set
    End Property
    Public Property EndTime As String
        Get
            Return Me._endtime
        End Get
        Set(ByVal value As String)
            Me._endtime = value
        End Set
    End Property

    Public Property InstallDate As String
        Get
            Return Me._date
        End Get
        Set(ByVal value As String)
            Me._date = value
        End Set
    End Property

    ''' <summary>
    ''' Private read-only interface member over the same field the public EndTime setter writes, so
    ''' a value set there is what interface callers read; InstallDate and StartTime below work the
    ''' same way.
    ''' </summary>
    Private ReadOnly Property IAffiliateOrder_IAffiliateAppointment_EndTime As String Implements IAffiliateOrder.IAffiliateAppointment.EndTime
        Get
            Return Me._endtime
        End Get
    End Property

    Private ReadOnly Property IAffiliateOrder_IAffiliateAppointment_InstallDate As String Implements IAffiliateOrder.IAffiliateAppointment.InstallDate
        Get
            Return Me._date
        End Get
    End Property

    Private ReadOnly Property IAffiliateOrder_IAffiliateAppointment_StartTime As String Implements IAffiliateOrder.IAffiliateAppointment.StartTime
        Get
            Return Me._starttime
        End Get
    End Property
End Class
