''' <summary>
''' Marks a request that is handed to a provider across the remoting boundary.
''' </summary>
Public Interface IProviderParameters
End Interface
