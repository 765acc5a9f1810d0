Option Strict On

Public MustInherit Class ISearchProvider
    Inherits GatewayProvider

#Region "ISearchProvider Methods"

    Public MustOverride Function SearchSite(ByVal SearchString As String) As IProviderResults

    Public MustOverride Function SearchSupport(ByVal SearchString As String) As IProviderResults

    Public MustOverride Function GetSearchXML() As IProviderResults

    ''' <summary>
    ''' Unlike the search members, this returns a plain Boolean instead of IProviderResults, so only
    ''' success or failure comes back, with no result object.
    ''' </summary>
    Public MustOverride Function RegisterForUpdates(ByVal obj As IProviderParameters) As Boolean

#End Region

End Class
