' Keeps a visitor's account in session state and updates it on sign-out, on replacement, and when
' the visitor is localized by phone number, street address or zip code through remote billing,
' location and serviceability services. Each public method calls PopulateLocalVariables with the
' tracking id before it touches the account, and the methods that change state write it back with
' SetSession under the "AccountManager" key. That save has to come after the last change. Remote
' services are .NET Remoting proxies made by Activator.GetObject from URLs held in application
' state. Localize and LocalizeByPhone may redirect the browser before any account change.
' MyAccount refreshes each bill for the account's billing vendor and asks for serviceability only
' for bills whose address or account number calls for it.
Option Strict On
Imports System.Collections.Generic
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports System.Web

Imports DraviVio.CommonEntities.Library
Imports DraviVio.CommonEntities.Library.CommonFunctions

Partial Public Class BLAccountManager
    Inherits DraviVio.CommonEntities.Library.AccountClient

#Region "properites"
    '
    '
    '
#End Region


#Region "functions"
    ''
    '''<summary>Creates a new account object and sets it in 
    '''Session [state server]</summary>
    ''
    Private Sub MyAccount(ByVal oldacctnumber As List(Of String))
        ' ebs is declared outside the Try so the Finally block can drop the proxy reference
        ' however the method exits.
        Dim ebs As IEBSServicesProvider
        Try
            ' Starts True, so the first bill triggers a serviceability call even when its lookup
            ' returns no accounts. It is cleared after each call and when an address is unchanged,
            ' and set again when an address is replaced.
            Dim fetchBill As Boolean = True

            ' With no bills there is nothing to refresh. The Else branch only logs, and the
            ' session is not written.
            If Not account.Bill Is Nothing Then
                ' Only the sasi and ICOM vendor types are handled; any other type goes straight to
                ' saving the session.
                Select Case account.BillingVendorType
                    Case Enumerations.BillingVendorType.sasi
                        Dim criteria As New EntityEBSServices.AccountCriteriaCSG()
                        ' Activator.GetObject returns a .NET Remoting proxy for the URL in the
                        ' RemoteURL_EBSServicesProvider application setting; nothing crosses the
                        ' wire until a method is called on it.
                        ebs = CType(Activator.GetObject(GetType(CommonEntities.Library.IEBSServicesProvider), CStr(HttpContext.Current.Application("RemoteURL_EBSServicesProvider"))), CommonEntities.Library.IEBSServicesProvider)
                        Dim getAccountsRequestCSG As EntityEBSServices.GetAccountsRequestCSG
                        For Each item As CommonEntities.Library.BLAccount.BillSummary In account.Bill
                            ' One criteria object is reused for every bill, with only its account
                            ' number changed on each pass.
                            criteria.Item = item.AccountNumber
                            criteria.ItemElementName = EntityEBSServices.ItemChoiceTypeCSG.AccountNumber
                            getAccountsRequestCSG = New EntityEBSServices.GetAccountsRequestCSG(Nothing, criteria)
                            Dim response As EntityEBSServices.GetAccountsResponseCSG = CType(ebs.GetAccountsFromCSG(getAccountsRequestCSG), EntityEBSServices.GetAccountsResponseCSG)
                            If Not response.Accounts Is Nothing Then
                                ' Only the first returned account is read. Its names and phone
                                ' overwrite the account's person, which is created here if
                                ' missing.
                                Dim cAccount As EntityEBSServices.AccountCSG = response.Accounts(0)
                                If account.Person Is Nothing Then
                                    account.Person = New CommonEntities.Library.BLAccount.BLMember()
                                End If
                                account.Person.FirstName = cAccount.FirstName
                                account.Person.LastName = cAccount.LastName
                                account.Person.Salutation = cAccount.Salutation
                                account.Phone = cAccount.PrimaryPhone
                                ' An empty stored zip means no address has been set yet, so the
                                ' returned address is copied in and serviceability is fetched for
                                ' this bill.
                                If account.Address.Zip Is Nothing Then
                                    fetchBill = True
                                    account.Address = New BLAddress
                                    account.Address.Street1 = response.Accounts(0).AddressLine1
                                    account.Address.Street2 = response.Accounts(0).AddressLine2
                                    ' A zip longer than five characters is split into the first
                                    ' five as Zip and the next four as Zip4: "123456789" gives Zip
                                    ' "12345" and Zip4 "6789". This needs at least nine
                                    ' characters.
                                    If response.Accounts(0).ZipCode.Length > 5 Then
                                        account.Address.Zip = response.Accounts(0).ZipCode.Substring(0, 5)
                                        CType(account.Address, BLAddress).Zip4 = response.Accounts(0).ZipCode.Substring(5, 4)
                                    Else
                                        account.Address.Zip = response.Accounts(0).ZipCode
                                    End If
                                    account.Address.City = response.Accounts(0).City
                                    account.Address.State = response.Accounts(0).State
                                Else
                                    ' When both street lines and the zip match the stored address,
                                    ' fetchBill is cleared and the serviceability call is skipped.
                                    ' Any difference replaces the address with a fresh BLAddress
                                    ' and keeps the call.
                                    If Not (account.Address.Street1 = response.Accounts(0).AddressLine1 And _
                                       account.Address.Street2 = response.Accounts(0).AddressLine2 And _
                                       account.Address.Zip = response.Accounts(0).ZipCode) Then
                                        fetchBill = True
                                        account.Address = New BLAddress
                                        account.Address.Street1 = response.Accounts(0).AddressLine1
                                        account.Address.Street2 = response.Accounts(0).AddressLine2
                                        If response.Accounts(0).ZipCode.Length > 5 Then
                                            account.Address.Zip = response.Accounts(0).ZipCode.Substring(0, 5)
                                            CType(account.Address, BLAddress).Zip4 = response.Accounts(0).ZipCode.Substring(5, 4)
                                        Else
                                            account.Address.Zip = response.Accounts(0).ZipCode
                                        End If
                                        account.Address.City = response.Accounts(0).City
                                        account.Address.State = response.Accounts(0).State
                                    Else
                                        fetchBill = False
                                    End If
                                End If
                                ' The billing address is copied only when the response carries
                                ' one. An existing BillingAddress object is reused, and its zip is
                                ' split by the same five-plus-four rule.
                                If Not cAccount.BillToAddress Is Nothing Then
                                    If account.BillingAddress Is Nothing Then
                                        account.BillingAddress = New BLAddress
                                    End If
                                    account.BillingAddress.Street1 = cAccount.BillToAddress.AddressLine1
                                    account.BillingAddress.Street2 = cAccount.BillToAddress.AddressLine2
                                    account.BillingAddress.City = cAccount.BillToAddress.City
                                    account.BillingAddress.State = cAccount.BillToAddress.State
                                    If cAccount.BillToAddress.ZipCode.Length > 5 Then
                                        account.BillingAddress.Zip = response.Accounts(0).BillToAddress.ZipCode.Substring(0, 5)
                                        CType(account.BillingAddress, BLAddress).Zip4 = response.Accounts(0).BillToAddress.ZipCode.Substring(5, 4)
                                    Else
                                        account.BillingAddress.Zip = response.Accounts(0).BillToAddress.ZipCode
                                    End If
                                End If
                                ' The bill amount takes the account's current balance whenever the
                                ' lookup returned an account, whatever the address outcome.
                                item.BillAmount = cAccount.CurrentAccountBalance
                                If Not cAccount.LinesOfBusiness Is Nothing Then
                                    ' ExistingService is created on first need and gains each
                                    ' category at most once, so the same line of business on
                                    ' several bills adds no duplicate entries.
                                    If account.ExistingService Is Nothing Then
                                        account.ExistingService = New List(Of Enumerations.Category)
                                    End If
                                    item.BillDescription = String.Empty
                                    For Each lineOfBusiness As EntityEBSServices.LineOfBusiness In cAccount.LinesOfBusiness
                                        Select Case lineOfBusiness.Type
                                            Case EntityEBSServices.LineOfBusinessTypeCSG.INT
                                                item.BillDescription = item.Description & "and High - Speed Internet  "
                                                If Not account.ExistingService.Contains(Enumerations.Category.HSD) Then
                                                    account.ExistingService.Add(Enumerations.Category.HSD)
                                                End If
                                            Case EntityEBSServices.LineOfBusinessTypeCSG.TEL
                                                item.BillDescription = item.Description & "and Telephone  "
                                                If Not account.ExistingService.Contains(Enumerations.Category.Telephoney) Then
                                                    account.ExistingService.Add(Enumerations.Category.Telephoney)
                                                End If
                                            Case EntityEBSServices.LineOfBusinessTypeCSG.VID
                                                item.BillDescription = item.Description & "and Digital Cable  "
                                                If Not account.ExistingService.Contains(Enumerations.Category.DigitalCable) Then
                                                    account.ExistingService.Add(Enumerations.Category.DigitalCable)
                                                End If
                                        End Select
                                    Next
                                    If item.Description <> String.Empty Then
                                        item.BillDescription = Right(item.Description, Len(item.Description) - 4)
                                    End If
                                End If
                            End If
                            ' A serviceability call runs at most once per bill and only while
                            ' fetchBill is True. Because it is reset afterwards, a later bill
                            ' calls again only when its address is empty or has changed.
                            If fetchBill Then
                                'optimisation for CSG call
                                GetServiceabilityByAccountNumber(item.AccountNumber)
                                fetchBill = False
                            End If
                        Next
                    Case Enumerations.BillingVendorType.ICOM
                        ' One header object serves every bill. A site prefix outside the six cases
                        ' keeps the SiteId set for the previous bill.
                        Dim icomsHeader As New EntityEBSServices.IcomsHeaderInfo()
                        ebs = CType(Activator.GetObject(GetType(CommonEntities.Library.IEBSServicesProvider), CStr(HttpContext.Current.Application("RemoteURL_EBSServicesProvider"))), CommonEntities.Library.IEBSServicesProvider)
                        Dim siteId As String
                        Dim strippedaccountnumber As String
                        For Each item As CommonEntities.Library.BLAccount.BillSummary In account.Bill
                            ' The first three characters are the site prefix and the next nine the
                            ' stripped account number: "100123456789" gives site "100" and
                            ' "123456789". The account number needs at least twelve characters.
                            siteId = Left(item.AccountNumber, 3)
                            strippedaccountnumber = item.AccountNumber.Substring(3, 9)

                            Select Case siteId
                                Case "100"
                                    icomsHeader.SiteId = EntityEBSServices.SiteId._100
                                Case "200"
                                    icomsHeader.SiteId = EntityEBSServices.SiteId._200
                                Case "300"
                                    icomsHeader.SiteId = EntityEBSServices.SiteId._300
                                Case "400"
                                    icomsHeader.SiteId = EntityEBSServices.SiteId._400
                                Case "500"
                                    icomsHeader.SiteId = EntityEBSServices.SiteId._500
                                Case "600"
                                    icomsHeader.SiteId = EntityEBSServices.SiteId._600
                            End Select
                            Dim getAccountStatementsAllRequestICOMS As New EntityEBSServices.GetAccountStatementsAllRequestICOMS(icomsHeader, strippedaccountnumber)
                            Dim response As EntityEBSServices.GetAccountStatementsAllResponseICOMS = CType(ebs.GetAccountStatementsAllICOMS(getAccountStatementsAllRequestICOMS), EntityEBSServices.GetAccountStatementsAllResponseICOMS)
                            If Not response.AccountStatementAllInfo Is Nothing AndAlso Not response.AccountStatementAllInfo.Statement Is Nothing Then
                                For Each billStatements As EntityEBSServices.StatementAll In response.AccountStatementAllInfo.Statement
                                    ' Each statement appends its numeric statement code to the
                                    ' bill's account number. Amount, description and due date end
                                    ' up holding the values from the last statement in the list.
                                    item.AccountNumber = item.AccountNumber & CStr(CInt(billStatements.StatementCode))
                                    item.BillAmount = CDec(billStatements.BalanceLastStatement)
                                    item.BillDescription = billStatements.StatementDescription
                                    If Len(billStatements.LastStatementDate) = 8 Then
                                        ' LastStatementDate arrives as yyyyMMdd and is parsed
                                        ' as such with the invariant culture. Any other length
                                        ' leaves the due date unchanged.
                                        item.BillDuedDate = DateTime.ParseExact(billStatements.LastStatementDate, "yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture)
                                    End If
                                Next
                            End If
                            ' With no stored zip, serviceability is fetched from the first 16
                            ' characters of the extended account number. With a stored zip, only
                            ' bills whose number is absent from oldacctnumber are fetched. Numbers
                            ' of 16 characters or fewer are never sent.
                            If account.Address.Zip Is Nothing Then
                                If item.AccountNumber.Length > 16 Then
                                    GetServiceabilityByAccountNumber(item.AccountNumber.Substring(0, 16))
                                End If
                            Else
                                If oldacctnumber.IndexOf(item.AccountNumber) = -1 Then
                                    If item.AccountNumber.Length > 16 Then
                                        GetServiceabilityByAccountNumber(item.AccountNumber.Substring(0, 16))
                                    End If
                                End If
                            End If
                        Next
                End Select
                ' Both vendor branches end here, so the refreshed account is written to session
                ' once, after every bill has been processed.
                Me.SetSession("AccountManager", ValuesForSetSession)
            Else
                ' The missing-bills case is logged rather than thrown, so the caller sees a normal
                ' return.
                Common.LogException(New Exception("Could Not retrieve Account details due to invalid Account Number"), Enumerations.ExceptionSeverity.High)
            End If
        Catch ex As Exception
            ' A bare Throw rethrows the original exception unchanged; the Catch adds no logging of
            ' its own.
            Throw
        Finally
            ebs = Nothing
        End Try
    End Sub

    '
    ' <summary>Reset/Signout the user (called by AccountClient template method)</summary>
    Public Overrides Sub SignOut(ByVal trackingid As String)
        Try
            ' Loads this visitor's state for the tracking id first, so the reset and the save act
            ' on that visitor's session.
            PopulateLocalVariables(trackingid)
            ' ResetAccount replaces the account state, and the following save persists the cleared
            ' state.
            ResetAccount()
            Me.SetSession("AccountManager", ValuesForSetSession)
        Catch ex As Exception
            Common.LogException(ex, Enumerations.ExceptionSeverity.Critical)
            Throw ex
        End Try
    End Sub

    ''
    '''<summary>Updates the Account in the Account Manager
    '''with the externally entered AccountObject</summary>
    ''
    Public Overrides Function UpdateAccountObj(ByVal trackingid As String, ByVal lAccount As BLAccount) As Boolean
        Try
            ' The load still runs first so that the save writes under the right visitor before the
            ' account is replaced.
            PopulateLocalVariables(trackingid)

            'assign the values from User entered object to session
            account = lAccount

            ' The caller's object becomes the session account by reference. True is returned
            ' whenever the save succeeds; failures are logged as Critical and rethrown.
            Me.SetSession("AccountManager", ValuesForSetSession)
            Return True
        Catch ex As Exception
            Common.LogException(ex, Enumerations.ExceptionSeverity.Critical)
            Throw ex
        End Try
    End Function

    '
    ' <summary>Get the account object (called by AccountClient instance)</summary>
    Public Overrides Function GetAccount(ByVal trackingid As String) As IAccount
        Try
            ' The account is only read here, so no SetSession call follows.
            PopulateLocalVariables(trackingid)
            Return CType(account, IAccount)
        Catch ex As Exception
            Common.LogException(ex, Enumerations.ExceptionSeverity.Critical)
            Throw ex
        End Try
    End Function

    ''
    '''<summary>Executes a serviceability call</summary>
    ''
    Public Overrides Function MyAccount_GetServiceability(ByVal trackingid As String) As Boolean
        Try
            PopulateLocalVariables(trackingid)
            Dim ebs As IEBSServicesProvider
            ebs = CType(Activator.GetObject(GetType(CommonEntities.Library.IEBSServicesProvider), CStr(HttpContext.Current.Application("RemoteURL_EBSServicesProvider"))), CommonEntities.Library.IEBSServicesProvider)

            Dim serviceabilityCriteria As New EntityEBSServices.ServiceabilityCriteria()
            Dim getServiceabilityRequest As New EntityEBSServices.GetServiceabilityRequest()

            '  call remote method
            Select Case account.BillingVendorType
                Case Enumerations.BillingVendorType.sasi
                    ' The request is built from the first bill only, so at least one bill must
                    ' exist. sasi sends the whole number, and ICOM sends the first 16 characters,
                    ' the same prefix MyAccount sends for ICOM bills.
                    serviceabilityCriteria.Item = account.Bill(0).AccountNumber
                Case Enumerations.BillingVendorType.ICOM
                    serviceabilityCriteria.Item = account.Bill(0).AccountNumber.Substring(0, 16)
            End Select
            ' Vendor types other than sasi and ICOM leave Item unset but still send the request.
            serviceabilityCriteria.ItemElementName = EntityEBSServices.ItemChoiceType.Item
            getServiceabilityRequest.Criteria = serviceabilityCriteria


            ' The request travels as IProviderParameters and the reply is cast to the concrete
            ' response. MyAccountPopulateUsingServiceabilityResult fills the account from it
            ' before the save.
            Dim response As EntityEBSServices.GetServiceabilityResponse = CType(ebs.GetServiceability(CType(getServiceabilityRequest, CommonEntities.Library.IProviderParameters)), EntityEBSServices.GetServiceabilityResponse)
            MyAccountPopulateUsingServiceabilityResult(response)

            'save the values in session
            Me.SetSession("AccountManager", ValuesForSetSession)
            Return True
        Catch ex As Exception
            Common.LogException(ex, Enumerations.ExceptionSeverity.Critical)
            Throw ex
        End Try
    End Function
    '
    '''<summary>Localize a Visitor by phone number</summary>
    ''
    Public Overrides Function LocalizeByPhone(ByVal trackingID As String, ByVal phoneNumber As String, ByVal affiliateID As Integer) As Boolean
        Try
            Dim ebs As IEBSServicesProvider
            Dim getLocationByPhoneRequest As New EntityEBSServices.GetLocationByPhoneRequest()

            ' The proxy is created before the visitor's state is loaded. The session is saved
            ' right after the lookup, before its result is checked.
            ebs = CType(Activator.GetObject(GetType(CommonEntities.Library.IEBSServicesProvider), CStr(HttpContext.Current.Application("RemoteURL_EBSServicesProvider"))), CommonEntities.Library.IEBSServicesProvider)
            PopulateLocalVariables(trackingID)
            getLocationByPhoneRequest.TelephoneNumber = phoneNumber
            Dim response As EntityEBSServices.GetLocationByPhoneResponse = CType(ebs.GetLocationByPhone(CType(getLocationByPhoneRequest, CommonEntities.Library.IProviderParameters)), EntityEBSServices.GetLocationByPhoneResponse)

            ' save the values in session
            Me.SetSession("AccountManager", ValuesForSetSession)

            ' Localization goes on only when the first returned address has both AddressLine1 and
            ' ZipCode; any further addresses are ignored.
            If Not response Is Nothing AndAlso _
                    Not response.Address Is Nothing AndAlso _
                        response.Address.Length > 0 AndAlso _
                            Not response.Address(0).AddressLine1 Is Nothing AndAlso _
                                Not response.Address(0).ZipCode Is Nothing Then
                ' Redirection is on only when the BB_REDIRECTION_ENABLED setting, trimmed and
                ' lower-cased, equals "t", so "T" and " t " also enable it.
                If Not System.Web.HttpContext.Current.Application("BB_REDIRECTION_ENABLED") Is Nothing AndAlso System.Web.HttpContext.Current.Application("BB_REDIRECTION_ENABLED").ToString().Trim().ToLower() = "t" Then
                    ' Only the first five characters of the zip are passed, so "123456789" becomes
                    ' "12345". The returned zip must have at least five characters.
                    Dim bbURL As String = getBBRedirectURL(response.Address(0).AddressLine1, response.Address(0).AddressLine2, response.Address(0).ZipCode.Substring(0, 5))
                    If Not bbURL Is Nothing Then
                        System.Web.HttpContext.Current.Response.Redirect(bbURL)
                    Else
                        ' With no redirect URL configured, localization falls back to Localize
                        ' with an empty promo code. Localize loads the state again and may
                        ' redirect on its own.
                        Return Localize(trackingID, response.Address(0).AddressLine1, response.Address(0).AddressLine2, response.Address(0).ZipCode.Substring(0, 5), String.Empty, affiliateID)
                    End If
                Else
                    Return Localize(trackingID, response.Address(0).AddressLine1, response.Address(0).AddressLine2, response.Address(0).ZipCode.Substring(0, 5), String.Empty, affiliateID)
                End If
            Else
                ' A lookup without a usable address is logged as Moderate and returns False after
                ' saving the session again.
                Common.LogException(New Exception("Account Manager - Localization failed for phone number, unable to find address: " & phoneNumber), Enumerations.ExceptionSeverity.Moderate)
                Me.SetSession("AccountManager", ValuesForSetSession)
                Return False
            End If

        Catch ex As Exception
            Common.LogException(ex, Enumerations.ExceptionSeverity.High)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Fills the {StreetAddress}, {Apt} and {Zipcode} placeholders of BB_REDIRECT_URL, and a
    ''' missing value becomes the URL-encoded space. Values are URL-encoded when inserted:
    ''' "zip={Zipcode}" with "12345" gives "zip=12345". Returns Nothing when the setting is
    ''' absent or blank, which callers treat as no redirect.
    ''' </summary>
    Private Function getBBRedirectURL(ByVal street1 As String, ByVal street2 As String, ByVal zip As String) As String
        Dim url As String
        ' Blankness is tested on the trimmed setting, but placeholders are replaced in the
        ' untrimmed value.
        If Not System.Web.HttpContext.Current.Application("BB_REDIRECT_URL") Is Nothing AndAlso System.Web.HttpContext.Current.Application("BB_REDIRECT_URL").ToString.Trim() <> "" Then
            url = System.Web.HttpContext.Current.Application("BB_REDIRECT_URL").ToString()
            If street1 Is Nothing Then
                url = url.Replace("{StreetAddress}", System.Web.HttpContext.Current.Server.UrlEncode(" "))
            Else
                url = url.Replace("{StreetAddress}", System.Web.HttpContext.Current.Server.UrlEncode(street1))
            End If
            If street2 Is Nothing Then
                url = url.Replace("{Apt}", System.Web.HttpContext.Current.Server.UrlEncode(" "))
            Else
                url = url.Replace("{Apt}", System.Web.HttpContext.Current.Server.UrlEncode(street2))
            End If
            If zip Is Nothing Then
                url = url.Replace("{Zipcode}", System.Web.HttpContext.Current.Server.UrlEncode(" "))
            Else
                url = url.Replace("{Zipcode}", System.Web.HttpContext.Current.Server.UrlEncode(zip))
            End If
            Return url
        Else
            Return Nothing
        End If
    End Function

    '
    '''<summary>Redirects visitors whose zip code is configured for another site</summary>
    ''
    Private Sub redirectForSpecificZipCodes(ByVal lZip As String)
        Dim zipCollection As New Dictionary(Of String, String)
        Dim settingValue As String
        Dim settingParts() As String
        Dim redirectURL As String
        ' Zip_Collection in application state maps a zip to its redirect URL and is shared by all
        ' visitors.
        If Not System.Web.HttpContext.Current.Application("Zip_Collection") Is Nothing Then
            zipCollection = CType(System.Web.HttpContext.Current.Application("Zip_Collection"), Dictionary(Of String, String))
            If Not zipCollection Is Nothing Then
                If zipCollection.ContainsKey(lZip.Trim()) Then
                    System.Web.HttpContext.Current.Response.Redirect(zipCollection(lZip.Trim()))
                Else
                    ' Once a map is cached, a miss returns here. The
                    ' SACRAMENTO_REDIRECTURL_AND_ZIPS setting is parsed only while no map is
                    ' cached.
                    Return
                End If
            End If
        End If
        If Not System.Web.HttpContext.Current.Application("SACRAMENTO_REDIRECTURL_AND_ZIPS") Is Nothing Then
            settingValue = System.Web.HttpContext.Current.Application("SACRAMENTO_REDIRECTURL_AND_ZIPS").ToString()
            ' The first ";"-separated part is the redirect URL and each later part a zip:
            ' "A;11111;22222" maps 11111 and 22222 to A. A zip already present keeps its URL.
            settingParts = settingValue.Split(";"c)
            If settingParts.Length > 0 Then
                redirectURL = settingParts(0)
                For index As Integer = 1 To settingParts.GetUpperBound(0)
                    If Not zipCollection.ContainsKey(settingParts(index)) Then
                        zipCollection.Add(settingParts(index), redirectURL)
                    End If
                Next
                ' Caching the built map means later calls take the early path above instead of
                ' parsing the setting again.
                System.Web.HttpContext.Current.Application("Zip_Collection") = zipCollection
                If Not zipCollection Is Nothing Then
                    ' The incoming zip is trimmed before lookup, while zips from the setting are
                    ' stored exactly as written.
                    If zipCollection.ContainsKey(lZip.Trim()) Then
                        System.Web.HttpContext.Current.Response.Redirect(zipCollection(lZip.Trim()))
                    End If
                End If
            End If
        End If
    End Sub
    '
    '''<summary>Localizing at the initial stage</summary>
    '
    Public Overrides Function Localize(ByVal trackingid As String, ByVal addr1 As String, ByVal addr2 As String, ByVal zipCode As String, ByVal promoCode As String, ByVal affliateID As Integer) As Boolean
        Try
            Dim isReturningUser As Boolean
            Dim redirectURL As String
            PopulateLocalVariables(trackingid)

            ' The BB redirect check runs before the zip-specific redirect and before any account
            ' change.
            If Not System.Web.HttpContext.Current.Application("BB_REDIRECTION_ENABLED") Is Nothing AndAlso System.Web.HttpContext.Current.Application("BB_REDIRECTION_ENABLED").ToString().Trim().ToLower() = "t" Then
                redirectURL = getBBRedirectURL(addr1, addr2, zipCode)
                If Not redirectURL Is Nothing Then
                    System.Web.HttpContext.Current.Response.Redirect(redirectURL)
                End If
            End If
            ' zipCode must not be Nothing here, because the redirect check trims it.
            redirectForSpecificZipCodes(zipCode)

            ' The returning-user flag is read before ResetAccount, so it survives the reset. It is
            ' cleared when the stored address differs from the new one and restored onto the new
            ' account afterwards.
            isReturningUser = account.IsReturningUser
            account.AffliateID = affliateID
            If Not account.Address Is Nothing Then
                If account.IsReturningUser Then
                    If Not IsAddressSame(account.Address, addr1, addr2, zipCode) Then
                        isReturningUser = False
                    End If
                End If
            End If

            ' Create new Account
            ResetAccount()

            ' A non-default affiliate id gets a fresh affiliate catalog manager with the promo
            ' codes. Otherwise the shared catalog manager is used.
            If affliateID <> CommonEntities.Library.Common.m_RENNOTOR_AFFLIATE_ID Then 'Affliate
                Dim affiliateCatalogManager As New BLAffliateCatalogManager()
                affiliateCatalogManager.PopulatePromoCodes(promoCode)
                SetSession("AffiliateCatalogManager", affiliateCatalogManager.ValuesForSetSession)
            Else
                ' An existing catalog manager is rebuilt from its session dictionary, given the
                ' new promo codes, and has its ProductCatalog cleared before it is saved back.
                If Not Me.Session("CatalogManager") Is Nothing Then
                    Dim lCatalogManager As New BLCatalogManager(CType(Me.Session("CatalogManager"), Dictionary(Of String, Object)))
                    lCatalogManager.PopulatePromoCodes(promoCode)
                    lCatalogManager.ProductCatalog = Nothing
                    SetSession("CatalogManager", lCatalogManager.ValuesForSetSession)
                Else
                    Dim lCatalogManager As New BLCatalogManager()
                    lCatalogManager.PopulatePromoCodes(promoCode)
                    SetSession("CatalogManager", lCatalogManager.ValuesForSetSession)
                End If
            End If


            'add address info
            account.IsReturningUser = isReturningUser 'set the value back to AccountManager
            ' The new address goes onto the account created by ResetAccount.
            With account.Address
                .Street1 = addr1
                .Street2 = addr2
                .Zip = zipCode
            End With


            ' Find if the location is already populated via searchServiceability
            If Not serviceabilityResults Is Nothing Then
                For Each result As EntityEBSServices.GetServiceabilityResponseServiceabilityResult In serviceabilityResults.ServiceabilityResult
                    If Not result.LocationAvailableServices Is Nothing AndAlso _
                        (addr1 = result.LocationAvailableServices.AddressLine1 And _
                        addr2 = result.LocationAvailableServices.AddressLine2 And _
                        zipCode = result.LocationAvailableServices.ZipCode) Then
                        ' On a match the account is filled from that result, and both
                        ' findServiceability and the cached results are cleared so neither is used
                        ' again.
                        PopulateUsingServiceabilityResult(result)
                        findServiceability = False
                        serviceabilityResults = Nothing
                        SetSession("AccountManager", ValuesForSetSession)
                        Return True
                    End If
                Next
            End If
            ' When findServiceability is False and no cached result matched, control reaches End
            ' Function and the function returns False, the Boolean default.
            If findServiceability Then
                If GetServiceabilityByAddress() Then
                    Me.SetSession("AccountManager", ValuesForSetSession)
                    Return True
                Else
                    Common.LogException(New Exception("Account Manager - Localization failed for address:" & addr1 & " " & addr2 & " " & zipCode), Enumerations.ExceptionSeverity.High)
                    Me.SetSession("AccountManager", ValuesForSetSession)
                    Return False
                End If
            End If
        Catch ex As Exception
            Common.LogException(ex, Enumerations.ExceptionSeverity.High)
            Throw ex
        End Try
    End Function

    '
    '''<summary>calls the service availability call for the user</summary>
    ''
    Public Overrides Function Arealize(ByVal trackingid As String, ByVal zipCode As String) As String
        ' The state load and the proxy creation sit outside the Try, so a failure there propagates
        ' without being logged by this method.
        PopulateLocalVariables(trackingid)
        Dim contentProvider As CommonEntities.Library.IContentProvider
        contentProvider = CType(Activator.GetObject(GetType(DraviVio.CommonEntities.Library.IContentProvider), CStr(HttpContext.Current.Application("RemoteURL_ContentProvider"))), CommonEntities.Library.IContentProvider)
        Try
            Dim areaResult As String
            ' An account is created when none was loaded, so the area fields always have a target.
            If account Is Nothing Then
                account = New BLAccount
            End If
            With account
                ' GetAreaID returns "id@name", split on "@" with empty parts dropped: "42@North"
                ' gives AreaID 42 and AreaName "North". A result without both parts makes the
                ' indexing or conversion throw.
                areaResult = contentProvider.GetAreaID(zipCode)
                Dim separators(1) As Char
                separators(0) = "@"c
                Dim areaIDresults() As String = areaResult.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                .AreaID = CType(areaIDresults(0), Integer)
                .AreaName = areaIDresults(1)
                .UserStatus = CommonEntities.Library.Enumerations.UserStatus.EBSServiceable
            End With
            ' After the area fields and the EBSServiceable status are set, the account is saved
            ' and the unsplit area string is returned to the caller.
            Me.SetSession("AccountManager", ValuesForSetSession)
            Return areaResult
        Catch ex As Exception
            Common.LogException(ex, Enumerations.ExceptionSeverity.High)
            Throw ex
        Finally
        End Try
    End Function

#End Region
End Class
