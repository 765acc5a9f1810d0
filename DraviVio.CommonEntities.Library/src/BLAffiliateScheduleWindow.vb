''' <summary>
''' Represents one offered install window: an identifier, start and end times and a date, all
''' strings kept as given. Only the selection flag can change after construction. It starts False,
''' is written through the write-only Selected and read back through IsSelected, which the interface
''' exposes.
''' </summary>
<Serializable()> _
Public Class BLAffiliateScheduleWindow
    Implements IAffiliateOrder.IAffiliateScheduleWindow
    Private _selected As Boolean
    Private _startTime As String
    Private _endTime As String
    Private _id As String
    Private _installDate As String
    Public Sub New(ByVal id As String, ByVal startTime As String, ByVal endTime As String, ByVal installDate As String)
        Me._id = id
        Me._startTime = startTime
        Me._endTime = endTime
        Me._installDate = installDate
    End Sub

    Public ReadOnly Property EndTime As String Implements IAffiliateOrder.IAffiliateScheduleWindow.EndTime
        Get
            Return Me._endTime
        End Get
    End Property
    ''' <summary>
    ''' The interface calls this ScheduleDate, but it returns the installDate passed to the
    ''' constructor.
    ''' </summary>
    Public ReadOnly Property ScheduleDate As String Implements IAffiliateOrder.IAffiliateScheduleWindow.ScheduleDate
        Get
            Return Me._installDate
        End Get
    End Property

    Public ReadOnly Property ID As String Implements IAffiliateOrder.IAffiliateScheduleWindow.ID
        Get
            Return Me._id
        End Get
    End Property

    Public ReadOnly Property IsSelected As Boolean Implements IAffiliateOrder.IAffiliateScheduleWindow.IsSelected
        Get
            Return Me._selected
        End Get
    End Property

    Public ReadOnly Property StartTime As String Implements IAffiliateOrder.IAffiliateScheduleWindow.StartTime
        Get
            Return Me._startTime
        End Get
    End Property

    ''' <summary>
    ''' Write-only, so the flag is set here and read only through IsSelected; together the two act
    ''' as one read-write flag.
    ''' </summary>
    Public WriteOnly Property Selected As Boolean
        Set(value As Boolean)
            Me._selected = value
        End Set
    End Property
End Class
