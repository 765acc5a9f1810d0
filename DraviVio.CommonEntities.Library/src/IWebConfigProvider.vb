Option Strict On

Public MustInherit Class IWebConfigProvider
    Inherits GatewayProvider

#Region "WebConfigProvider Interface"

    ''' <summary>
    ''' Settings are looked up by a RequestLocation string and returned inside IProviderResults.
    ''' </summary>
    Public MustOverride Function GetWebConfigSettings(ByVal RequestLocation As String) As IProviderResults

#End Region

End Class
