''' <summary>
''' Named lineup holding its channels in a string-keyed dictionary.
''' </summary>
Public Interface IChannelLineUp
    Property LineupID() As Integer
    Property LineupName() As String
    Property ChannelLineUp() As Dictionary(Of String, DraviVio.CommonEntities.Library.ISingleChannel)

End Interface
