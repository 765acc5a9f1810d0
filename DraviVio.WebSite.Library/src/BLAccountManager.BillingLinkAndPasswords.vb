' Fills the session-held account from a serviceability response, and wraps remote member-services
' calls that change a login name or password, build a billing-system link and fetch an auth
' string. Public methods that take a tracking ID first call PopulateLocalVariables, which loads
' the shared state they read (account, CSRLOGIN, CSRPASSWORD, HouseRef, EntityID,
' MyAccountRetUNameAccount). Most then change account or call the remote provider, and write the
' state back with SetSession("AccountManager", ValuesForSetSession). Remote providers are proxies
' from Activator.GetObject, with URLs read from application state. When a response reports a
' failure, a message goes into _LastCCOMDisplayFriendlyExceptionMessage, the session is saved so
' the message survives, and the method returns Nothing or False.
Imports System.Collections.Generic
Imports System.Web
Imports Members = DraviVio.CommonEntities.Library.BLAccount
Imports System.Web.Services
Imports System
Imports System.String
Imports DraviVio.CommonEntities.Library
Imports DraviVio.CommonEntities.Library.BLAccount
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Microsoft.VisualBasic


Partial Public Class BLAccountManager
    Inherits AccountClient

    ''' <summary>
    ''' Copies the billing station, vendor type, service address, available services and resident
    ''' (existing-customer) data from the response into account, HouseRef and EntityID. It never
    ''' calls SetSession, so these changes reach the session only if a later step saves them.
    ''' </summary>
    Private Sub PopulateUsingServiceabilityResult(ByVal objResponse As CommonEntities.Library.EntityEBSServices.GetServiceabilityResponseServiceabilityResult)
        Try
            Dim intBillingStationID As Integer
            Dim objBLAccount As BLAccount = account

            ' A new remote proxy is made on each call. Its URL is read from the application item
            ' "RemoteURL_ContentProvider".
            Dim objContentProv As IContentProvider = CType(Activator.GetObject(GetType(IContentProvider), HttpContext.Current.Application.Item("RemoteURL_ContentProvider")), IContentProvider)
            intBillingStationID = objContentProv.GetBillingStationID(objResponse.LocationAvailableServices.BillingSystem)

            ' A station ID of zero counts as no station, so the code and FTA are cleared.
            ' Otherwise FTA is left-padded with zeros to four characters: "12" becomes "0012",
            ' while "12345" stays unchanged because PadLeft never truncates.
            If intBillingStationID <> 0 Then
                objBLAccount.BillingCode = intBillingStationID
                objBLAccount.FTA = objResponse.LocationAvailableServices.FTA.PadLeft(4, "0"c)
            Else
                objBLAccount.BillingCode = 0
                objBLAccount.FTA = ""
            End If
            ' Only the exact value "ICOMS" selects ICOM and copies Site. Any other provider value,
            ' including Nothing, selects RISC and leaves Site as it was.
            If objResponse.LocationAvailableServices.BillingProvider = "ICOMS" Then
                objBLAccount.BillingVendorType = Enumerations.BillingVendorType.ICOM
                objBLAccount.Site = objResponse.LocationAvailableServices.Site
            Else
                objBLAccount.BillingVendorType = Enumerations.BillingVendorType.RISC
            End If
            ' Every populate resets the status to NotCreated, whatever status the account had
            ' before.
            objBLAccount.UserStatus = Enumerations.UserStatus.NotCreated
            HouseRef = objResponse.LocationAvailableServices.HouseRef
            EntityID = objResponse.LocationAvailableServices.EntityID
            objBLAccount.Address.Street1 = objResponse.LocationAvailableServices.AddressLine1
            objBLAccount.Address.Street2 = objResponse.LocationAvailableServices.AddressLine2
            objBLAccount.Address.Zip = objResponse.LocationAvailableServices.ZipCode
            objBLAccount.Address.City = objResponse.LocationAvailableServices.City
            objBLAccount.Address.State = objResponse.LocationAvailableServices.State
            objBLAccount.Address.Zip4 = objResponse.LocationAvailableServices.ZipCode4
            objBLAccount.Address.Zip4 = objResponse.LocationAvailableServices.ZipCode4
            ' If the response lists no services, a warning is logged and the method returns early.
            ' The resident services below are then skipped, but the billing, address, HouseRef and
            ' EntityID values set above stay on the account.
            If objResponse.LocationAvailableServices.Service IsNot Nothing Then
                ' for initial u/s serviceability only to list available services
                If objBLAccount.AvailableServices Is Nothing Then objBLAccount.AvailableServices = New List(Of Enumerations.BLServiceType)

                For Each service In objResponse.LocationAvailableServices.Service
                    ' Descriptions that match none of these cases are ignored.
                    Select Case service.Description
                        Case "Basic"
                            ' A service is added only when it is marked Available. The
                            ' non-short-circuit And still evaluates both sides, which has no side
                            ' effect here.
                            If Not (objBLAccount.AvailableServices.Contains(Enumerations.BLServiceType.basic)) And service.Available Then
                                objBLAccount.AvailableServices.Add(Enumerations.BLServiceType.basic)
                            End If
                        Case "DVR"
                            If Not (objBLAccount.AvailableServices.Contains(Enumerations.BLServiceType.DVR)) And service.Available Then
                                objBLAccount.AvailableServices.Add(Enumerations.BLServiceType.DVR)
                            End If
                        Case "Digital"
                            If Not (objBLAccount.AvailableServices.Contains(Enumerations.BLServiceType.Digital)) And service.Available Then
                                objBLAccount.AvailableServices.Add(Enumerations.BLServiceType.Digital)
                            End If
                        Case "HDTV"
                            If Not (objBLAccount.AvailableServices.Contains(Enumerations.BLServiceType.HDTV)) And service.Available Then
                                objBLAccount.AvailableServices.Add(Enumerations.BLServiceType.HDTV)
                            End If
                        Case "VOD"
                            If Not (objBLAccount.AvailableServices.Contains(Enumerations.BLServiceType.VOD)) And service.Available Then
                                objBLAccount.AvailableServices.Add(Enumerations.BLServiceType.VOD)
                            End If
                        Case "HSD"
                            If Not (objBLAccount.AvailableServices.Contains(Enumerations.BLServiceType.HSD)) And service.Available Then
                                objBLAccount.AvailableServices.Add(Enumerations.BLServiceType.HSD)
                            End If
                        Case "Telephony" 'LPhone
                            If Not (objBLAccount.AvailableServices.Contains(Enumerations.BLServiceType.Telephony)) And service.Available Then
                                objBLAccount.AvailableServices.Add(Enumerations.BLServiceType.Telephony)
                            End If
                    End Select
                Next
            Else
                BLCommon.LogException(New Exception("Account Manager - Serviceability failed with  no Availableservices"), Enumerations.ExceptionSeverity.Warning)
                Exit Sub
            End If

            'For RSO , as the GetServiceabilityRequest only accepts a mailing address and not a service address, 
            'the only available services retained are the ones for which the requested mailing address is existant.
            If objResponse.LocationResidentServices IsNot Nothing Then
                ' Any non-Nothing resident collection marks the account as an existing user, even
                ' when it holds no entries.
                objBLAccount.IsExistingUser = True
                If objBLAccount.ExistingService Is Nothing Then objBLAccount.ExistingService = New List(Of Enumerations.Category)
                ' Bill, Person name and Phone are overwritten for each resident entry, so after
                ' the loop they reflect the last entry. ExistingService instead accumulates the
                ' categories of all entries without duplicates.
                For Each bill As EntityEBSServices.GetServiceabilityResponseServiceabilityResultLocationResidentServices In objResponse.LocationResidentServices
                    'billing portion 
                    account.Bill = New List(Of IAccount.IBill)
                    Dim billsummary As New Members.BillSummary(bill.AccountNumber)

                    account.Bill.Add(billsummary)


                    'user portion 
                    If account.Person Is Nothing Then account.Person = New BLAccount.BLMember()
                    account.Person.FirstName = bill.FirstName
                    account.Person.LastName = bill.LastName
                    account.Person.Salutation = ""

                    account.Phone = bill.TelephoneNumber

                    If bill.Service IsNot Nothing Then
                        For Each service In bill.Service
                            ' Maps line-of-business descriptions to categories. "Data" becomes
                            ' Internet, "Video" becomes Video, and "Voice" or "Telephony" both
                            ' become Telephony. Any other value is ignored.
                            Select Case service.LOB_Descr
                                Case "Data"
                                    If Not (objBLAccount.ExistingService.Contains(Enumerations.Category.Internet)) Then
                                        objBLAccount.ExistingService.Add(Enumerations.Category.Internet)
                                    End If
                                Case "Video"
                                    If Not (objBLAccount.ExistingService.Contains(Enumerations.Category.Video)) Then
                                        objBLAccount.ExistingService.Add(Enumerations.Category.Video)
                                    End If
                                Case "Voice", "Telephony" 'LPhone
                                    If Not (objBLAccount.ExistingService.Contains(Enumerations.Category.Telephony)) Then
                                        objBLAccount.ExistingService.Add(Enumerations.Category.Telephony)
                                    End If
                            End Select
                        Next
                    End If
                Next
            End If
        Catch ex As Exception
            ' Exceptions are rethrown here without logging, so the caller is responsible for
            ' logging them.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Matches the status text against the enum member names via ToString. For example, "Paid" sets
    ''' Paid, and any unmatched text such as "Foo" sets Unknown.
    ''' </summary>
    Public Overrides Sub ChangeCustomerStatus(ByVal trackingID As String, ByVal status As String)
        Try
            PopulateLocalVariables(trackingID)
            Select Case status
                Case Enumerations.UserStatus.NotCreated.ToString
                    account.UserStatus = Enumerations.UserStatus.NotCreated
                    ' Moving an existing user back to NotCreated wipes the data copied from the
                    ' resident services, so the account no longer counts as existing.
                    If account.IsExistingUser Then
                        ResetExistingUserInformation()
                    End If
                Case Enumerations.UserStatus.Paid.ToString
                    account.UserStatus = Enumerations.UserStatus.Paid
                Case Enumerations.UserStatus.PendingPayment.ToString
                    account.UserStatus = Enumerations.UserStatus.PendingPayment
                Case Enumerations.UserStatus.PendingProvisioning.ToString
                    account.UserStatus = Enumerations.UserStatus.PendingProvisioning
                Case Else
                    account.UserStatus = Enumerations.UserStatus.Unknown
            End Select
            SetSession("AccountManager", ValuesForSetSession)
        Catch ex As Exception
            ' Failures here are logged and swallowed, so the caller gets no sign that the status
            ' was not saved.
            BLCommon.LogException(ex, Enumerations.ExceptionSeverity.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Clears billing, contact, security, identity and shipping data and the existing-user flag.
    ''' Available services, the service address and the billing code are left untouched. The caller
    ''' saves the session afterwards.
    ''' </summary>
    Private Sub ResetExistingUserInformation()
        With account
            .Bill = Nothing
            .BillingAddress = Nothing
            If .ExistingService IsNot Nothing Then .ExistingService = Nothing
            .Phone = String.Empty
            .SecurityQuestion = String.Empty
            .SecurityAnswer = String.Empty
            .ShippingAddress = Nothing
            .SSN = String.Empty
            If .Person IsNot Nothing Then .Person = Nothing
            .WebSpcaeID = String.Empty
            .IsExistingUser = False
        End With
    End Sub

    ''' <summary>
    ''' Returns Nothing without any remote call when no account is loaded or it has no
    ''' OSSProvidedAccountNumber. There is no handler here, so remote errors reach the caller
    ''' unlogged.
    ''' </summary>
    Public Overrides Function GetOSSAuthString(ByVal trackingid As String, ByVal clientIp As String) As String

        Dim oReq As New CommonEntities.Library.EntityMemberServices.GetEncryptStringRequest
        Dim oRes As CommonEntities.Library.EntityMemberServices.GetEncryptStringResponse
        Dim str As String = Nothing


        PopulateLocalVariables(trackingid)

        If account IsNot Nothing AndAlso (Not String.IsNullOrEmpty(account.OSSProvidedAccountNumber)) Then

            oReq.AccountNumber = account.OSSProvidedAccountNumber
            oReq.UserName = account.LoginID

            ' The audit user is the CSR login when one is loaded; otherwise the account's own
            ' login is used.
            If CSRLOGIN IsNot Nothing Then
                oReq.AuditUser = CSRLOGIN
            Else
                oReq.AuditUser = account.LoginID
            End If

            oReq.SourceIPAddress = clientIp
            Dim objMemberServices As IMemberServicesProvider = CType _
                                    (Activator.GetObject(GetType(IMemberServicesProvider), HttpContext.Current.Application.Item("RemoteURL_MemberServicesProvider")), IMemberServicesProvider)
            oRes = objMemberServices.GetOSSAuthString(oReq)
            str = oRes.AuthString
        End If
        Return str
    End Function

    ''' <summary>
    ''' A Nothing billing address returns at once, before the session is loaded, so the stored
    ''' billing address stays as it was. Other exceptions are logged, then rethrown with Throw,
    ''' which keeps the original stack trace.
    ''' </summary>
    Public Overrides Sub SetBillingAddress(ByVal trackingid As String, _
                  ByVal billingAddress As CommonEntities.Library.IAddress)
        Try
            If billingAddress Is Nothing Then
                Exit Sub
            End If
            PopulateLocalVariables(trackingid)

            account.BillingAddress = billingAddress

            SetSession("AccountManager", Me.ValuesForSetSession)
        Catch ex As Exception
            BLCommon.LogException(ex, Enumerations.ExceptionSeverity.Critical)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Returns the HouseRef held in session state, which PopulateUsingServiceabilityResult sets
    ''' from the serviceability response.
    ''' </summary>
    Public Function GetHouseRefID(ByVal trackingID As String) As String
        Try
            PopulateLocalVariables(trackingID)
            Return HouseRef
        Catch ex As Exception
            BLCommon.LogException(ex, Enumerations.ExceptionSeverity.Critical)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns the EntityID held in session state, which is also filled from the serviceability
    ''' response.
    ''' </summary>
    Public Function GetEntityID(ByVal trackingID As String) As String
        Try
            PopulateLocalVariables(trackingID)
            Return EntityID
        Catch ex As Exception
            BLCommon.LogException(ex, Enumerations.ExceptionSeverity.Critical)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Requests a billing-system link for the account's own OSSProvidedAccountNumber, using the CSR
    ''' credentials. On success the URL comes from GetBillingVendorLinkURL. On a reported failure
    ''' the message is stored and Nothing is returned. A Nothing response also gives Nothing, but
    ''' stores no message.
    ''' </summary>
    Public Overrides Function GetMSBillingSystemLink(trackingID As String, _
                                                      successPage As String) As String


        Dim oReq As New CommonEntities.Library.EntityMemberServices.GetMSBillingSystemLinkRequest
        Dim oRes As New CommonEntities.Library.EntityMemberServices.GetMSBillingSystemLinkResponse
        Dim returnURL As String = Nothing
        Try
            PopulateLocalVariables(trackingID)
            oReq.accountId = account.OSSProvidedAccountNumber
            oReq.login = CSRLOGIN
            oReq.password = CSRPASSWORD
            oReq.successPage = successPage

            Dim objMemberServices As IMemberServicesProvider = CType(Activator.GetObject(GetType(IMemberServicesProvider), HttpContext.Current.Application.Item("RemoteURL_MemberServicesProvider")), IMemberServicesProvider)
            oRes = objMemberServices.GetMSBillingSystemLink(oReq)

            If oRes IsNot Nothing Then
                If oRes.Exception = False Then
                    returnURL = GetBillingVendorLinkURL(oRes)

                Else
                    ' True only when the service sent a message. An empty string still counts and
                    ' replaces the default text.
                    If True = If(oRes.DraviVio_Friendly_Messages IsNot Nothing, True, False) Then
                        _LastCCOMDisplayFriendlyExceptionMessage = oRes.DraviVio_Friendly_Messages
                    Else
                        _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to take your request at this time."
                    End If
                    ' The session is saved so the stored message is still there on the next
                    ' request.
                    SetSession("AccountManager", ValuesForSetSession)
                    Return Nothing
                End If
            End If
        Catch ex As Exception
            BLCommon.LogException(ex, Enumerations.ExceptionSeverity.Critical)
            Throw ex
        Finally
            ' The Finally block runs on every path, including the early Return and the rethrow.
            oReq = Nothing
            oRes = Nothing
        End Try
        Return returnURL
    End Function

    ''' <summary>
    ''' Same flow as the overload above, but the account ID comes from the clicked sibling account,
    ''' passed through GetAccountNumberWithoutStatementCode, instead of the loaded account.
    ''' </summary>
    Public Overrides Function GetMSBillingSystemLink(trackingID As String, strSiblingAccountIDClicked As String, _
                                                      successPage As String) As String


        Dim oReq As New CommonEntities.Library.EntityMemberServices.GetMSBillingSystemLinkRequest
        Dim oRes As New CommonEntities.Library.EntityMemberServices.GetMSBillingSystemLinkResponse
        Dim returnURL As String = Nothing
        Try
            PopulateLocalVariables(trackingID)
            oReq.accountId = GetAccountNumberWithoutStatementCode(strSiblingAccountIDClicked)
            oReq.login = CSRLOGIN
            oReq.password = CSRPASSWORD
            oReq.successPage = successPage

            Dim objMemberServices As IMemberServicesProvider = CType(Activator.GetObject(GetType(IMemberServicesProvider), HttpContext.Current.Application.Item("RemoteURL_MemberServicesProvider")), IMemberServicesProvider)
            oRes = objMemberServices.GetMSBillingSystemLink(oReq)

            If oRes IsNot Nothing Then
                If oRes.Exception = False Then
                    returnURL = GetBillingVendorLinkURL(oRes)

                Else
                    If True = If(oRes.DraviVio_Friendly_Messages IsNot Nothing, True, False) Then
                        _LastCCOMDisplayFriendlyExceptionMessage = oRes.DraviVio_Friendly_Messages
                    Else
                        _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to take your request at this time."
                    End If
                    SetSession("AccountManager", ValuesForSetSession)
                    Return Nothing
                End If
            End If
        Catch ex As Exception
            BLCommon.LogException(ex, Enumerations.ExceptionSeverity.Critical)
            Throw ex
        Finally
            oReq = Nothing
            oRes = Nothing
        End Try
        Return returnURL
    End Function

    ''' <summary>
    ''' Changes the login name through the remote service, acting as the CSR. account.LoginID is
    ''' updated and saved only after the service reports success. On failure, a message is stored,
    ''' the service's ExceptionMessage is logged, and False is returned.
    ''' </summary>
    Public Overrides Function ChangeAccountUserID(ByVal trackingid As String, ByVal newUserID As String) As Boolean
        Dim oReq As New CommonEntities.Library.EntityMemberServices.ChangeMSLoginRequest
        Dim oRes As New CommonEntities.Library.EntityMemberServices.TheCommonResponse
        Try
            PopulateLocalVariables(trackingid)
            oReq.csrlogin = CSRLOGIN
            oReq.csrpassword = CSRPASSWORD
            oReq.newUserName = newUserID
            oReq.userName = account.LoginID
            Dim objMemberServices As IMemberServicesProvider = CType(Activator.GetObject(GetType(IMemberServicesProvider), HttpContext.Current.Application.Item("RemoteURL_MemberServicesProvider")), IMemberServicesProvider)
            oRes = objMemberServices.ChangeMSLogin(oReq)
            If oRes.Exception = False Then
                account.LoginID = newUserID
                SetSession("AccountManager", ValuesForSetSession)
                Return True
            Else
                If True = If(oRes.DraviVio_Friendly_Messages IsNot Nothing, True, False) Then
                    _LastCCOMDisplayFriendlyExceptionMessage = oRes.DraviVio_Friendly_Messages
                Else
                    _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to take your request at this time."
                End If
                SetSession("AccountManager", ValuesForSetSession)
                BLCommon.LogException(New Exception(String.Concat("Account Manager -Change Account User ID failed as:", oRes.ExceptionMessage)), Enumerations.ExceptionSeverity.Critical)
                Return False
            End If
        Catch ex As Exception
            BLCommon.LogException(ex, Enumerations.ExceptionSeverity.Critical)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Unlike ChangeAccountPassword, takes the user name from MyAccountRetUNameAccount rather than
    ''' account. The comparison UserName &gt; "" is true for any non-empty name and false for
    ''' Nothing or an empty string.
    ''' </summary>
    Public Function ChangeMyAccountPasswordFromForgotUserName(ByVal trackingid As String, ByVal newPassword As String) As Boolean

        Dim oReq As New CommonEntities.Library.EntityMemberServices.ChangeMSPasswordRequest
        Dim oRes As New CommonEntities.Library.EntityMemberServices.TheCommonResponse
        Dim blnReturnValue As Boolean
        Dim blnAPIPASSWORDSERVICEWillUse As Boolean
        Try
            PopulateLocalVariables(trackingid)
            oReq.csrlogin = CSRLOGIN
            oReq.csrpassword = CSRPASSWORD

            If MyAccountRetUNameAccount IsNot Nothing AndAlso MyAccountRetUNameAccount.UserName > "" Then
                ' ok to use passed in UserName
                oReq.userName = MyAccountRetUNameAccount.UserName
                blnAPIPASSWORDSERVICEWillUse = True
            Else
                ' not ok
                blnAPIPASSWORDSERVICEWillUse = False
                ' In this path no remote call is made and the method returns False. The message is
                ' set but the session is not saved.
                _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to take your request at this time."
            End If

            If blnAPIPASSWORDSERVICEWillUse Then
                oReq.password = newPassword
                Dim objMemberServices As IMemberServicesProvider = CType(Activator.GetObject(GetType(IMemberServicesProvider), HttpContext.Current.Application.Item("RemoteURL_MemberServicesProvider")), IMemberServicesProvider)
                oRes = objMemberServices.ChangeMSPassword(oReq)
                If oRes.Exception = False Then
                    blnReturnValue = True
                Else
                    If True = If(oRes.DraviVio_Friendly_Messages IsNot Nothing, True, False) Then
                        _LastCCOMDisplayFriendlyExceptionMessage = oRes.DraviVio_Friendly_Messages
                    Else
                        _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to take your request at this time."
                    End If
                    SetSession("AccountManager", ValuesForSetSession)
                    BLCommon.LogException(New Exception(String.Concat("Account Manager -Change Account Password failed as:", oRes.ExceptionMessage)), Enumerations.ExceptionSeverity.Critical)

                    ' Any failure reported by the service also ends in False, after the session is
                    ' saved and the failure is logged.
                    blnReturnValue = False
                End If
            End If
        Catch ex As Exception
            BLCommon.LogException(ex, Enumerations.ExceptionSeverity.Critical)
            Throw ex
        End Try

        ' The result stays False unless the remote call reports success.
        Return blnReturnValue

    End Function

    ''' <summary>
    ''' Changes the password of account.LoginID, acting as the CSR. When no account is loaded,
    ''' userName stays unset but the call is still made. Success returns True without saving the
    ''' session, since no session state changed.
    ''' </summary>
    Public Overrides Function ChangeAccountPassword(ByVal trackingid As String, ByVal newPassword As String) As Boolean
        Dim oReq As New CommonEntities.Library.EntityMemberServices.ChangeMSPasswordRequest
        Dim oRes As New CommonEntities.Library.EntityMemberServices.TheCommonResponse
        Try
            PopulateLocalVariables(trackingid)
            oReq.csrlogin = CSRLOGIN
            oReq.csrpassword = CSRPASSWORD
            If account IsNot Nothing Then oReq.userName = account.LoginID
            oReq.password = newPassword
            Dim objMemberServices As IMemberServicesProvider = CType(Activator.GetObject(GetType(IMemberServicesProvider), HttpContext.Current.Application.Item("RemoteURL_MemberServicesProvider")), IMemberServicesProvider)
            oRes = objMemberServices.ChangeMSPassword(oReq)
            If oRes.Exception = False Then
                Return True
            Else
                If True = If(oRes.DraviVio_Friendly_Messages IsNot Nothing, True, False) Then
                    _LastCCOMDisplayFriendlyExceptionMessage = oRes.DraviVio_Friendly_Messages
                Else
                    _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to take your request at this time."
                End If
                SetSession("AccountManager", ValuesForSetSession)
                BLCommon.LogException(New Exception(String.Concat("Account Manager -Change Account Password failed as:", oRes.ExceptionMessage)), Enumerations.ExceptionSeverity.Critical)
                Return False
            End If
        Catch ex As Exception
            BLCommon.LogException(ex, Enumerations.ExceptionSeverity.Critical)
            Throw ex
        End Try
    End Function

End Class
