''' <summary>
''' Read-only confirmation number and message, both strings.
''' </summary>
Public Interface IConfirmation
    ReadOnly Property Number() As String
    ReadOnly Property Message() As String
End Interface
