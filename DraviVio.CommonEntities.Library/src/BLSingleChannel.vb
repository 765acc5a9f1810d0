''' <summary>
''' Describes one channel in a lineup by name, number and service level, all set after the empty
''' constructor. The number is an Integer, so it reads as 0 until set and cannot keep leading zeros
''' or a dotted form. Name and service level stay Nothing until assigned.
''' </summary>
<Serializable()> _
Public Class BLSingleChannel
    Implements ISingleChannel

    Public Sub New()

    End Sub

    Private m_channelNameField As String
    Private m_channelNumberField As Integer
    Private m_serviceLevelField As String

    Public Property channelName() As String Implements ISingleChannel.channelName
        Get
            Return Me.m_channelNameField
        End Get
        Set(ByVal value As String)
            Me.m_channelNameField = value
        End Set
    End Property

    Public Property channelNumber() As Integer Implements ISingleChannel.channelNumber
        Get
            Return Me.m_channelNumberField
        End Get
        Set(ByVal value As Integer)
            Me.m_channelNumberField = value
        End Set
    End Property

    Public Property serviceLevel() As String Implements ISingleChannel.serviceLevel
        Get
            Return Me.m_serviceLevelField
        End Get
        Set(ByVal value As String)
            Me.m_serviceLevelField = value
        End Set
    End Property
End Class
