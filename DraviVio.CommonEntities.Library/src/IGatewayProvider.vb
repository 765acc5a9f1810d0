''' <summary>
''' Providers implement Populate to configure themselves from a single configuration string.
''' </summary>
Public Interface IGatewayProvider
    Sub Populate(ByVal configData As String)
End Interface
