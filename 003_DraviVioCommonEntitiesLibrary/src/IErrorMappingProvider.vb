Option Strict On

Public MustInherit Class IErrorMappingProvider
    Inherits GatewayProvider

End Class
