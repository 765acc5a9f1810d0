Option Strict On

''' <summary>
''' Abstract ordering contract. Authentication, offer queries, order submission, cancellation and
''' install scheduling each take an IProviderParameters and return IProviderResults.
''' </summary>
Public MustInherit Class IRalmeTec
    Inherits GatewayProvider

#Region "WELRAVIOServices Miscellaneous"

    Public MustOverride Function Authenticate(ByVal obj As IProviderParameters) As IProviderResults

    Public MustOverride Function QueryOffers(ByVal obj As IProviderParameters) As IProviderResults

    Public MustOverride Function QueryOffersResubmit(ByVal obj As IProviderParameters) As IProviderResults

    Public MustOverride Function SubmitOrder(ByVal obj As IProviderParameters) As IProviderResults

    Public MustOverride Function CancelOrder(ByVal obj As IProviderParameters) As IProviderResults

    Public MustOverride Function ScheduleInstall(ByVal obj As IProviderParameters) As IProviderResults

    ''' <summary>
    ''' The last three members take no parameters, so an implementation must get whatever it needs
    ''' from its own state, such as the Data node.
    ''' </summary>
    Public MustOverride Function GetChooseOptionsXml() As IProviderResults

    Public MustOverride Function GetBuildYourOwnXml() As IProviderResults

    Public MustOverride Function GetShowPriceList() As IProviderResults

#End Region

End Class
