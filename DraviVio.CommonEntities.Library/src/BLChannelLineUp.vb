''' <summary>
''' Describes a channel lineup: a numeric lineup identifier, a name and a dictionary of single
''' channels keyed by string. A new object starts with identifier 0 and Nothing for the name and
''' dictionary. Callers must assign ChannelLineUp before adding channels through it.
''' </summary>
<Serializable()> _
Public Class BLChannelLineUp
    Implements IChannelLineUp

    Public Sub New()

    End Sub
    Private m_lineupID As Integer
    Private m_lineupName As String
    Private m_channelLineUp As Dictionary(Of String, ISingleChannel)

    Public Property LineupID() As Integer Implements IChannelLineUp.LineupID
        Get
            Return m_lineupID
        End Get
        Set(ByVal value As Integer)
            m_lineupID = value
        End Set
    End Property

    Public Property LineupName() As String Implements IChannelLineUp.LineupName
        Get
            Return m_lineupName
        End Get
        Set(ByVal value As String)
            m_lineupName = value
        End Set
    End Property

    Public Property ChannelLineUp() As System.Collections.Generic.Dictionary(Of String, ISingleChannel) Implements IChannelLineUp.ChannelLineUp
        Get
            Return m_channelLineUp
        End Get
        Set(ByVal value As System.Collections.Generic.Dictionary(Of String, ISingleChannel))
            m_channelLineUp = value
        End Set
    End Property
End Class
