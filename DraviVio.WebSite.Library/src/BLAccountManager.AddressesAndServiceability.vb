' Account-manager operations for choosing a locale, listing and picking a service address, setting
' a shipping address, and asking a remote serviceability service what can be offered at an
' address, account number or phone number. Each public shell method first calls
' PopulateLocalVariables with the tracking id, changes the shared fields (account, addresses,
' serviceabilityResults and others), and writes them back through SetSession("AccountManager",
' ValuesForSetSession), so the next request sees the change. The serviceability lookups fill
' serviceabilityResults. When a lookup returns more than one location, GetAddresses turns those
' results into a numbered address list and SelectAddress localizes the one chosen. Any exception
' in the shell methods is logged with a severity and rethrown.
Imports System.Xml.Serialization
Imports System.Web
Imports System.Web.HttpContext
Imports DraviVio.CommonEntities.Library.EntityEBSServices
Imports DraviVio.CommonEntities.Library
Imports DraviVio.CommonEntities.Library.Enumerations

Partial Public Class BLAccountManager
    Inherits CommonEntities.Library.AccountClient


#Region "Properties"


#End Region

#Region "implemetnted interfaces"

#Region "shell"
    Public Overrides Function SetLocaleID(ByVal trackingid As String, ByVal localeName As String) As Boolean
        Try
            ' Loads the session state for this tracking id, so that LocaleID and
            ' ValuesForSetSession below reflect the current visitor.
            Me.PopulateLocalVariables(trackingid)

            ' "EN-US" is the only name accepted. It maps to LocaleID 1, and only then is the state
            ' saved back to the session.
            Select Case localeName
                Case "EN-US"
                    Me.LocaleID = 1
                    SetSession("AccountManager", ValuesForSetSession)
                    Return True
                Case Else
                    ' An unknown locale is logged as a warning rather than thrown. The method
                    ' returns False, leaves LocaleID as it was and does not write the session.
                    BLCommon.LogException(New Exception("Account Manager - Set Locale ID ID for localename: " & localeName), ExceptionSeverity.WARNING)
                    Return False
            End Select
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.WARNING)
            Throw ex
        End Try
    End Function
#End Region

#Region "shell"
    ''' <summary>
    ''' Returns the candidate addresses keyed by their position in the serviceability results.
    ''' Callers use these keys as addressID in SelectAddress.
    ''' </summary>
    Public Overrides Function GetAddresses(ByVal trackingid As String) As System.Collections.Generic.Dictionary(Of String, CommonEntities.Library.IAddress)
        Try
            Me.PopulateLocalVariables(trackingid)
            ' Rebuilds an account manager from the object stored under the "AccountManager"
            ' session key and takes its address list. This replaces whatever addresses held after
            ' PopulateLocalVariables.
            Dim am As New BLAccountManager(Session("AccountManager"))
            addresses = am.addresses

            ' The list is built only when none is cached yet. GetServiceabilityByAddress sets
            ' addresses to Nothing before each lookup, so a new lookup produces a fresh list.
            If addresses Is Nothing Then
                If serviceabilityResults IsNot Nothing Then
                    ' If serviceabilityResults is also Nothing, the method skips this block and
                    ' returns Nothing.
                    addresses = New Dictionary(Of String, IAddress)
                    Dim i As Integer = 0
                    ' Keys are the zero-based index as text. For example, three results give the
                    ' keys "0", "1" and "2", each holding a BLAddress built from that result's
                    ' location fields, including ZipCode4.
                    For Each service As GetServiceabilityResponseServiceabilityResult In serviceabilityResults.ServiceabilityResult
                        Dim la As GetServiceabilityResponseServiceabilityResultLocationAvailableServices = service.LocationAvailableServices
                        Dim tempAddres As New BLAddress(la.AddressLine1, la.AddressLine2, la.City, la.State, la.ZipCode, la.ZipCode4)
                        addresses.Add(i.ToString, tempAddres)
                        i += 1
                    Next
                End If
            End If
            ' The state is saved even when nothing was built, so a newly built list is cached for
            ' later calls.
            SetSession("AccountManager", ValuesForSetSession)
            Return addresses
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.ERROR)
            Throw ex
        End Try
    End Function
#End Region

#Region "shell"
    ''' <summary>
    ''' addressID must be a key produced by GetAddresses. An unknown key makes the dictionary lookup
    ''' throw, and that exception is logged as an error and rethrown.
    ''' </summary>
    Public Overrides Function SelectAddress(ByVal trackingid As String, ByVal addressID As String, ByVal promoCode As String) As Boolean
        Try
            Me.PopulateLocalVariables(trackingid)

            ' Copies the chosen entry into a new BLAddress. The cast to BLAddress is needed to
            ' reach Zip4, which the IAddress members used here do not provide.
            Dim ad As IAddress = New BLAddress(addresses(addressID).Street1, addresses(addressID).Street2, addresses(addressID).City, addresses(addressID).State, _
                                    addresses(addressID).Zip, CType(addresses(addressID), BLAddress).Zip4)

            ' Only the street lines and zip of the chosen address are passed on, together with the
            ' promo code and the account's affiliate id. Localize's Boolean becomes this method's
            ' result.
            Dim retval As Boolean = Me.Localize(trackingid, ad.Street1, ad.Street2, ad.Zip, promoCode, account.AffliateID)


            SetSession("AccountManager", ValuesForSetSession)
            Return retval
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.ERROR)
            Throw ex
        End Try
    End Function
#End Region

#Region "shell"
    Public Overrides Sub SetShippingAddress(ByVal trackingid As String, ByVal street As String, apt As String, ByVal city As String, ByVal state As String, ByVal zip As String)
        Try
            Me.PopulateLocalVariables(trackingid)

            ' Zip4 is always empty for a shipping address, because only the five-digit zip is
            ' taken.
            account.ShippingAddress = New BLAddress(street, apt, city, state, zip, String.Empty)
            SetSession("AccountManager", ValuesForSetSession)
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.CRITICAL)
            Throw ex
        End Try
    End Sub
#End Region

#End Region

#Region "EBS"

#Region "Serviceability"

    ''' <summary>
    ''' Looks up serviceability for account.Address, so that address must already be set. Returns
    ''' True only when exactly one location matches and it offers at least one service. False covers
    ''' three cases: several matches (results kept for address selection), no match, and no
    ''' available services.
    ''' </summary>
    Private Function GetServiceabilityByAddress() As Boolean
        Try
            ' Gets a proxy to the remote EBS services provider through .NET Remoting. The URL
            ' comes from the application-state entry "RemoteURL_EBSServicesProvider".
            Dim es As IEBSServicesProvider = DirectCast(Activator.GetObject(GetType(IEBSServicesProvider), HttpContext.Current.Application("RemoteURL_EBSServicesProvider")), IEBSServicesProvider)

            Dim criteria As New ServiceabilityCriteria
            Dim address As New ServiceabilityCriteriaAddress
            ' Only street lines and zip are sent. ZipCode4 is blank and the address is marked as
            ' not cleansed.
            With address
                .AddressLine1 = account.Address.Street1
                .AddressLine2 = account.Address.Street2
                .ZipCode = account.Address.Zip
                .CleansedAddress = False
                .ZipCode4 = ""
            End With
            With criteria
                .Item = address
                .ItemElementName = Global.DraviVio.CommonEntities.Library.EntityEBSServices.ItemChoiceType.Address
            End With
            Dim sr As New GetServiceabilityRequest
            sr.Criteria = criteria

            ' Cached lookup data is cleared before the call, so a failed or ambiguous lookup
            ' cannot leave results from an earlier address behind.
            addresses = Nothing
            gwyShoppingCart = Nothing
            findServiceability = True
            serviceabilityResults = Nothing
            HouseRef = Nothing
            EntityID = Nothing

            Dim results As GetServiceabilityResponse = es.GetServiceability(sr)
            ' With more than one location, the whole response is kept in serviceabilityResults and
            ' the method returns early. GetAddresses can then list the candidates. The session is
            ' not written on this path.
            If results.ServiceabilityResult IsNot Nothing AndAlso results.ServiceabilityResult.Length > 0 Then
                If results.ServiceabilityResult.Length > 1 Then
                    serviceabilityResults = results
                    Return False
                End If
            Else
                ' No results means the account is reset and the response's exception message and
                ' stack trace are logged.
                Me.ResetAccount()
                BLCommon.LogException(New Exception("Account Manager - Serviceaability failed with  reason as:" & results.ExceptionMessage & "-" & results.ExceptionStackTrace), ExceptionSeverity.ERROR)
                Return False
            End If


            ' Exactly one location was found. The product catalog cached in the session is
            ' dropped, so it can be rebuilt for the new location. Which session entry is cleared
            ' depends on whether the account's affiliate id equals the common
            ' m_RENNOTOR_AFFLIATE_ID constant.
            If account.AffliateID = CommonEntities.Library.Common.m_RENNOTOR_AFFLIATE_ID Then
                If Session("CatalogManager") IsNot Nothing Then
                    Dim cm As New BLCatalogManager(Session("CatalogManager"))
                    If cm.ProductCatalog IsNot Nothing Then
                        cm.ProductCatalog = Nothing
                        SetSession("CatalogManager", cm.ValuesForSetSession)
                    End If
                End If
            Else
                If Session("AffiliateCatalogManager") IsNot Nothing Then
                    Dim acm As New BLAffliateCatalogManager(Session("AffiliateCatalogManager"))
                    If acm.ProductCatalog IsNot Nothing Then
                        acm.ProductCatalog = Nothing
                        SetSession("AffiliateCatalogManager", acm.ValuesForSetSession)
                    End If
                End If
            End If

            ' The account is filled from the single result before the state is saved, so the saved
            ' session already holds the populated account.
            Me.PopulateUsingServiceabilityResult(results.ServiceabilityResult(0)) 'only if no error
            serviceabilityResults = results

            SetSession("AccountManager", ValuesForSetSession)

            ' Success also requires a non-empty AvailableServices list. With no services the
            ' account is reset, so a half-populated account does not look valid.
            If account IsNot Nothing Then
                If account.AvailableServices IsNot Nothing Then
                    If account.AvailableServices.Count > 0 Then
                        Return True
                    Else
                        ResetAccount()
                        Return False
                    End If
                Else
                    ResetAccount()
                    Return False
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Function


    ''' <summary>
    ''' Does the same lookup by account number. Unlike the address lookup, it does not clear the
    ''' cached fields first, clears only the "CatalogManager" catalog whatever the affiliate, does
    ''' not save the AccountManager session itself, and returns True after populating, whether or
    ''' not any services are offered.
    ''' </summary>
    Private Function GetServiceabilityByAccountNumber(ByVal acctnumber As String) As Boolean
        Try
            Dim es As IEBSServicesProvider = DirectCast(Activator.GetObject(GetType(IEBSServicesProvider), HttpContext.Current.Application("RemoteURL_EBSServicesProvider")), IEBSServicesProvider)

            Dim criteria As New ServiceabilityCriteria
            With criteria
                .Item = acctnumber
                .ItemElementName = Global.DraviVio.CommonEntities.Library.EntityEBSServices.ItemChoiceType.AccountNumber
            End With
            Dim sr As New GetServiceabilityRequest
            sr.Criteria = criteria

            Dim results As GetServiceabilityResponse = es.GetServiceability(sr)
            ' More than one result stores the response and returns False. An empty result is
            ' logged and also returns False.
            If results.ServiceabilityResult IsNot Nothing AndAlso results.ServiceabilityResult.Length > 0 Then
                If results.ServiceabilityResult.Length > 1 Then
                    serviceabilityResults = results
                    Return False
                End If
            Else
                BLCommon.LogException(New Exception("Account Manager - Serviceaability failed with  reason as:" & results.ExceptionMessage & "-" & results.ExceptionStackTrace), ExceptionSeverity.ERROR)
                Return False
            End If

            Dim catManager As Object = Me.Session("CatalogManager")
            If Not catManager Is Nothing Then
                Dim cm As New BLCatalogManager(catManager)
                If cm IsNot Nothing Then
                    cm.ProductCatalog = Nothing
                    Me.SetSession("CatalogManager", cm.ValuesForSetSession)
                End If
            End If

            Me.PopulateUsingServiceabilityResult(results.ServiceabilityResult(0))
            Return True
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Fills account from the first location in a full response. It sets billing details, the
    ''' address, the available services and, for existing residents, their name, phone and current
    ''' service categories. account and account.Address must already exist, and Address must be a
    ''' BLAddress for the Zip4 casts to work.
    ''' </summary>
    Private Sub MyAccountPopulateUsingServiceabilityResult(ByVal objResponse As GetServiceabilityResponse)
        Dim billingstationid As Integer = 0
        Try
            With account
                Dim cpProvider As IContentProvider = DirectCast(Activator.GetObject(GetType(IContentProvider), HttpContext.Current.Application("RemoteURL_ContentProvider")), IContentProvider)
                ' The content provider maps the response's BillingSystem to a numeric billing
                ' station id. Zero is treated as "no station".
                billingstationid = cpProvider.GetBillingStationID(objResponse.ServiceabilityResult(0).LocationAvailableServices.BillingSystem)

                If billingstationid <> 0 Then
                    .BillingCode = billingstationid
                    ' The FTA is left-padded with zeros to at least four characters. For example,
                    ' "27" becomes "0027", while a value of four or more characters is kept as it
                    ' is.
                    .FTA = objResponse.ServiceabilityResult(0).LocationAvailableServices.FTA.PadLeft(4, "0"c)
                Else
                    .BillingCode = 0
                    .FTA = String.Empty
                End If

                ' Only the exact text "ICOMS" selects the ICOM vendor, and only then is Site
                ' copied. Every other provider is treated as EBS.
                If objResponse.ServiceabilityResult(0).LocationAvailableServices.BillingProvider = "ICOMS" Then
                    .BillingVendorType = BillingVendorType.ICOM
                    .Site = objResponse.ServiceabilityResult(0).LocationAvailableServices.Site
                Else
                    .BillingVendorType = BillingVendorType.EBS
                End If
                .UserStatus = UserStatus.Anonymous
                HouseRef = objResponse.ServiceabilityResult(0).LocationAvailableServices.HouseRef
                EntityID = objResponse.ServiceabilityResult(0).LocationAvailableServices.EntityID

                ' The address fields are overwritten with the values returned by the service, so
                ' any matched or corrected address replaces what the user entered.
                .Address.Street1 = objResponse.ServiceabilityResult(0).LocationAvailableServices.AddressLine1
                .Address.Street2 = objResponse.ServiceabilityResult(0).LocationAvailableServices.AddressLine2
                .Address.Zip = objResponse.ServiceabilityResult(0).LocationAvailableServices.ZipCode
                .Address.City = objResponse.ServiceabilityResult(0).LocationAvailableServices.City
                .Address.State = objResponse.ServiceabilityResult(0).LocationAvailableServices.State
                CType(.Address, BLAddress).Zip4 = objResponse.ServiceabilityResult(0).LocationAvailableServices.ZipCode4
                CType(.Address, BLAddress).Zip4 = objResponse.ServiceabilityResult(0).LocationAvailableServices.ZipCode4

                If objResponse.ServiceabilityResult(0).LocationAvailableServices.Service IsNot Nothing Then


                    ' An existing list is kept and added to, so services from an earlier lookup
                    ' stay in it.
                    If .AvailableServices Is Nothing Then .AvailableServices = New List(Of CommonEntities.Library.Enumerations.BLServiceType)

                    ' Each description is matched exactly. Only services flagged Available are
                    ' added, and Contains stops duplicates. Descriptions not listed here are
                    ' ignored.
                    For Each service As GetServiceabilityResponseServiceabilityResultLocationAvailableServicesService In objResponse.ServiceabilityResult(0).LocationAvailableServices.Service
                        Select Case service.Description
                            Case "Basic"
                                If Not .AvailableServices.Contains(Enumerations.BLServiceType.Basic) And service.Available = True Then .AvailableServices.Add(Enumerations.BLServiceType.Basic)
                            Case "DVR"
                                If Not .AvailableServices.Contains(Enumerations.BLServiceType.DVR) And service.Available = True Then .AvailableServices.Add(Enumerations.BLServiceType.DVR)
                            Case "Digital"
                                If Not .AvailableServices.Contains(Enumerations.BLServiceType.digital) And service.Available = True Then .AvailableServices.Add(Enumerations.BLServiceType.digital)
                            Case "HDTV"
                                If Not .AvailableServices.Contains(Enumerations.BLServiceType.hdtv) And service.Available = True Then .AvailableServices.Add(Enumerations.BLServiceType.hdtv)
                            Case "VOD"
                                If Not .AvailableServices.Contains(Enumerations.BLServiceType.vod) And service.Available = True Then .AvailableServices.Add(Enumerations.BLServiceType.vod)
                            Case "HSD"
                                If Not .AvailableServices.Contains(Enumerations.BLServiceType.hsd) And service.Available = True Then .AvailableServices.Add(Enumerations.BLServiceType.hsd)
                            Case "Telephony"
                                If Not .AvailableServices.Contains(Enumerations.BLServiceType.telephony) And service.Available = True Then .AvailableServices.Add(Enumerations.BLServiceType.telephony)
                        End Select
                    Next
                Else
                    ' A location with no Service array is logged and the method returns at once.
                    ' Resident processing below is then skipped, even when resident data is
                    ' present.
                    BLCommon.LogException(New Exception("Account Manager - Serviceability failed with  no Availableservices"), ExceptionSeverity.ERROR)
                    Exit Sub
                End If

                ' Resident data marks the visitor as an existing customer.
                If objResponse.ServiceabilityResult(0).LocationResidentServices IsNot Nothing Then
                    ' ------------------------------------------------------------------------
                    ' BEGIN EXISTING CUSTOMER ONLY
                    ' ------------------------------------------------------------------------
                    .IsExistingUser = True

                    If .ExistingService Is Nothing Then .ExistingService = New List(Of CommonEntities.Library.Enumerations.Category)
                    ' Every resident writes the same name and phone fields, so with several
                    ' residents the last one's values remain.
                    For Each resident As GetServiceabilityResponseServiceabilityResultLocationResidentServices In objResponse.ServiceabilityResult(0).LocationResidentServices
                        If account.Person Is Nothing Then account.Person = New BLAccount.BLMember
                        account.Person.FirstName = resident.FirstName
                        account.Person.LastName = resident.LastName
                        account.Person.Salutation = String.Empty
                        account.Phone = resident.TelephoneNumber

                        If resident.Service IsNot Nothing Then
                            For Each service As GetServiceabilityResponseServiceabilityResultLocationResidentServicesService In resident.Service
                                ' Service categories are gathered across all residents without
                                ' duplicates. "Voice" and "Telephony" both map to the telephony
                                ' category, and any other LOB_Descr is ignored.
                                Select Case service.LOB_Descr
                                    Case "Data"
                                        If Not .ExistingService.Contains(Enumerations.Category.hsd) Then .ExistingService.Add(Enumerations.Category.hsd)
                                    Case "Video"
                                        If Not .ExistingService.Contains(Enumerations.Category.video) Then .ExistingService.Add(Enumerations.Category.video)
                                    Case "Voice", "Telephony"
                                        If Not .ExistingService.Contains(Enumerations.Category.telephony) Then .ExistingService.Add(Enumerations.Category.telephony)
                                End Select
                            Next
                        End If
                    Next
                    ' ------------------------------------------------------------------------
                    ' EXISTING CUSTOMER ONLY LOGIC ENDS
                    ' ------------------------------------------------------------------------
                End If
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Looks up serviceability by phone number. The location's zip, street lines, city, state and
    ''' billing vendor come back through the ByRef arguments. The return value is one BillSummary
    ''' per resident account number at that location.
    ''' </summary>
    Private Function GetServiceabilityByTelephoneeNumber(ByVal TelephoneNumber As String, ByRef vendorType As BillingVendorType,
                                                         ByRef Zipcode As String, ByRef strAddress1 As String,
                                                         ByRef strAddress2 As String, ByRef strCity As String, ByRef strState As String) As List(Of IAccount.IBill)
        Try
            Dim es As IEBSServicesProvider = DirectCast(Activator.GetObject(GetType(IEBSServicesProvider), HttpContext.Current.Application("RemoteURL_EBSServicesProvider")), IEBSServicesProvider)

            Dim criteria As New ServiceabilityCriteria
            With criteria
                .Item = TelephoneNumber
                .ItemElementName = Global.DraviVio.CommonEntities.Library.EntityEBSServices.ItemChoiceType.PhoneNumber
            End With
            Dim retVal As New GetServiceabilityRequest
            retVal.Criteria = criteria

            Dim results As GetServiceabilityResponse = es.GetServiceability(retVal)
            If results.ServiceabilityResult IsNot Nothing AndAlso results.ServiceabilityResult.Length > 0 Then
                ' With several matches, the response is stored and Nothing is returned, and the
                ' ByRef arguments are left unchanged.
                If results.ServiceabilityResult.Length > 1 Then
                    serviceabilityResults = results
                    Return Nothing
                End If

                ' _sysPrin is set from Sys and Prin only when every object on the path to both
                ' values exists. Otherwise it keeps its previous value.
                If Not results Is Nothing Then
                    If results.ServiceabilityResult.Length > 0 Then
                        If Not results.ServiceabilityResult(0) Is Nothing Then
                            If Not results.ServiceabilityResult(0).LocationAvailableServices Is Nothing Then
                                If Not results.ServiceabilityResult(0).LocationAvailableServices.Sys Is Nothing Then
                                    If Not results.ServiceabilityResult(0).LocationAvailableServices.Prin Is Nothing Then
                                        _sysPrin = results.ServiceabilityResult(0).LocationAvailableServices.Sys + results.ServiceabilityResult(0).LocationAvailableServices.Prin
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If


                With results.ServiceabilityResult(0).LocationAvailableServices
                    Zipcode = .ZipCode
                    strAddress1 = .AddressLine1
                    strAddress2 = .AddressLine2
                    strCity = .City
                    strState = .State
                End With

                ' The vendor rule is the same as in MyAccountPopulateUsingServiceabilityResult:
                ' exactly "ICOMS" gives ICOM, and anything else gives EBS.
                If results.ServiceabilityResult(0).LocationAvailableServices.BillingProvider = "ICOMS" Then
                    vendorType = BillingVendorType.ICOM
                Else
                    vendorType = BillingVendorType.EBS
                End If
            Else
                ' An empty result is logged with the service's exception details. The method
                ' returns Nothing without touching the ByRef arguments.
                BLCommon.LogException(New Exception("Account Manager - Serviceaability failed with  reason as:" & results.ExceptionMessage & "-" & results.ExceptionStackTrace), ExceptionSeverity.ERROR)
                Return Nothing
            End If

            ' For example, a location with two resident accounts returns a list of two BillSummary
            ' objects. With no resident data the code falls through, and the function returns
            ' Nothing while the ByRef address values are still set.
            If results.ServiceabilityResult(0).LocationResidentServices IsNot Nothing Then
                Dim lstBill As New List(Of IAccount.IBill)
                Dim billsum As BLAccount.BillSummary
                For Each item As GetServiceabilityResponseServiceabilityResultLocationResidentServices In results.ServiceabilityResult(0).LocationResidentServices
                    billsum = New BLAccount.BillSummary(item.AccountNumber)
                    lstBill.Add(billsum)
                Next
                Return lstBill
            End If
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Function
#End Region
#End Region


End Class
