''' <summary>
''' Marks a response that a provider hands back across the remoting boundary.
''' </summary>
Public Interface IProviderResults
End Interface
