''' <summary>
''' Channel name, integer channel number and service level string for one lineup entry.
''' </summary>
Public Interface ISingleChannel
    Property channelName() As String
    Property channelNumber() As Integer
    Property serviceLevel() As String
End Interface
