Option Strict On

''' <summary>
''' Abstract contract for account, order, payment, lineup and service-transfer calls. Every member
''' takes an IProviderParameters bag and returns IProviderResults, so the real inputs and outputs
''' are fixed by what implementations read from and write to those objects, not by these signatures.
''' </summary>
Public MustInherit Class IEBSServicesProvider
    Inherits GatewayProvider

#Region "IEBSServicesProvider Interface"

    '' custom retention services
    Public MustOverride Function GetOrderCSG(ByVal obj As IProviderParameters) As IProviderResults
    ''' <summary>
    ''' Order retrieval comes in a CSG form and an ICOMS form. The caller picks the variant; nothing
    ''' in this contract chooses between them.
    ''' </summary>
    Public MustOverride Function GetOrderICOMS(ByVal obj As IProviderParameters) As IProviderResults

    '' marketing services
    Public MustOverride Function GetLerg6ByNpaNxx(ByVal obj As IProviderParameters) As IProviderResults

    '' order services
    Public MustOverride Function GetServiceability(ByVal obj As IProviderParameters) As IProviderResults


    '' account management services
    Public MustOverride Function GetLocationByPhone(ByVal obj As IProviderParameters) As IProviderResults
    Public MustOverride Function GetAccountsFromCSG(ByVal obj As IProviderParameters) As IProviderResults
    Public MustOverride Function GetAccountsFromICOMS(ByVal obj As IProviderParameters) As IProviderResults
    Public MustOverride Function GetAccountDetailsFromICOMS(ByVal obj As IProviderParameters) As IProviderResults
    Public MustOverride Function GetAccountStatementsAllICOMS(ByVal obj As IProviderParameters) As IProviderResults
    Public MustOverride Function GetCustomerStatements(ByVal obj As IProviderParameters) As IProviderResults
    ''' <summary>
    ''' Card and EFT payments each have a CSG member and an ICOMS member, four in all. Because they
    ''' are MustOverride, every concrete provider must implement all four, even for a system it does
    ''' not use.
    ''' </summary>
    Public MustOverride Function AddCardPaymentCSG(ByVal obj As IProviderParameters) As IProviderResults
    Public MustOverride Function AddCardPaymentICOMS(ByVal obj As IProviderParameters) As IProviderResults
    Public MustOverride Function AddEFTPaymentCSG(ByVal obj As IProviderParameters) As IProviderResults
    Public MustOverride Function AddEFTPaymentICOMS(ByVal obj As IProviderParameters) As IProviderResults

    ''' <summary>
    ''' The three lineup lookups share one signature, so which lookup runs depends on the member
    ''' called, not on the contents of the parameter object.
    ''' </summary>
    Public MustOverride Function GetLineupByID(ByVal obj As IProviderParameters) As IProviderResults
    Public MustOverride Function GetLineupBySystemFTA(ByVal obj As IProviderParameters) As IProviderResults
    Public MustOverride Function GetLineupByZipZip4(ByVal obj As IProviderParameters) As IProviderResults

    Public MustOverride Function GetCustomerOrderCriteria(ByVal obj As IProviderParameters) As IProviderResults


    Public MustOverride Function GetELOA(ByVal obj As IProviderParameters) As IProviderResults

    'Service Transfer'
    Public MustOverride Function GetCPNIVerificationFromCSG(ByVal obj As IProviderParameters) As IProviderResults
    ''' <summary>
    ''' CPNI verification, like the account lookups, has one member per system with identical
    ''' signatures.
    ''' </summary>
    Public MustOverride Function GetCPNIVerificationFromICOMS(ByVal obj As IProviderParameters) As IProviderResults
    Public MustOverride Function FindCSGAccountNumber(ByVal obj As IProviderParameters) As IProviderResults
    Public MustOverride Function FindICOMSAccountNumberFromCSGAccountNumber(ByVal obj As IProviderParameters) As IProviderResults
    Public MustOverride Function GetTransferedAccounts(ByVal obj As IProviderParameters) As IProviderResults

    ''EBSPAK
    Public MustOverride Function GetCustomer(ByVal obj As IProviderParameters) As IProviderResults
    Public MustOverride Function UpdateCustomField(ByVal obj As IProviderParameters) As IProviderResults
#End Region

End Class
