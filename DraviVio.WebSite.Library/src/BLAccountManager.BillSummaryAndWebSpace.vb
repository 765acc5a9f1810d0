' Looks up a customer's bills by telephone number and ZIP code, and manages the webspace logins
' tied to their service packages, keeping the results on the shared account object.
' GetBillingSummaryByTelephoneNumber calls the private MyAccount, which resolves the number to a
' billing vendor and address. MyAccount then enriches each bill through the remote EBS services
' provider, using either the CSG or the ICOMS request shape. The webspace methods build
' member-services requests from account.OSSProvidedAccountNumber and the CSR credentials, then
' bring account.Person.MSPackageInfo in line with the outcome. Each entry point first calls
' PopulateLocalVariables with the tracking ID, and changes are kept by writing ValuesForSetSession
' under the "AccountManager" session key.
Imports System.Web

Imports DraviVio.CommonEntities.Library

Partial Public Class BLAccountManager
    Inherits AccountClient

#Region "Private Methods"

    ''' <summary>
    ''' Returns one of four results: Nothing when no bills or vendor details are found, a one-item
    ''' list holding the ZIP-mismatch message, the CSG bills updated in place, or a new ICOMS list
    ''' with one entry per statement. It also sets account.BillingVendorType and account.Address as
    ''' side effects.
    ''' </summary>
    Private Function MyAccount(ByVal telnumber As String, ByVal zipcode As String) As System.Collections.Generic.List(Of IAccount.IBill)
        Dim ProviderEBSServices As IEBSServicesProvider
        Try
            Dim objReturnBillingVendorType As Enumerations.BillingVendorType
            Dim strStreet As String = ""
            Dim strStreet2 As String = ""
            Dim strCity As String = ""
            Dim strState As String = ""
            Dim strInput_Zip As String = ""

            'remove "-" from string
            Dim formattedtnnumber As String = telnumber.Replace("-", "")

            'remove "." from string
            formattedtnnumber = formattedtnnumber.Replace(".", "")

            'remove "/" from string
            formattedtnnumber = formattedtnnumber.Replace("/", "")

            ' The vendor type and the street, city, state and ZIP strings are ByRef outputs of
            ' this lookup. They stay at their initial values if the lookup does not set them.
            Dim _lstIBills As List(Of IAccount.IBill) = GetServiceabilityByTelephoneeNumber(formattedtnnumber, objReturnBillingVendorType, strInput_Zip, strStreet, strStreet2, strCity, strState)

            ' Only CSG and ICOM are copied to the account; any other vendor value leaves
            ' account.BillingVendorType unchanged.
            Select Case objReturnBillingVendorType
                Case Enumerations.BillingVendorType.CSG
                    account.BillingVendorType = Enumerations.BillingVendorType.CSG
                Case Enumerations.BillingVendorType.ICOM
                    account.BillingVendorType = Enumerations.BillingVendorType.ICOM
            End Select

            ' The ZIP comparison is exact string equality, so "12345" and "12345-6789" do not
            ' match. The check runs before any address is stored, so a mismatch leaves
            ' account.Address untouched.
            If strInput_Zip Is Nothing Or strInput_Zip <> zipcode Then
                Common.LogException(New Exception("Provided Zip Code does not match Telephone Number."), Enumerations.ExceptionSeverity.Fatal)
                ' The caller treats a first entry whose AccountNumber is "0" as this mismatch case
                ' and returns it without adding the email or saving the session.
                Dim _objBillSummaryForErrorMessageZip As New BLAccount.BillSummary("0")
                _objBillSummaryForErrorMessageZip.BillDescription = "Provided Zip Code does not match Telephone Number."
                Dim _lstBillingSummaryForErrorMessageZip As New List(Of IAccount.IBill)
                _lstBillingSummaryForErrorMessageZip.Add(_objBillSummaryForErrorMessageZip)
                MyAccount = _lstBillingSummaryForErrorMessageZip
                Exit Function
            End If

            ' The address is created only when missing; each field is then overwritten with the
            ' lookup results, even when they are empty strings.
            If account.Address Is Nothing Then account.Address = New BLAddress
            account.Address.Street1 = strStreet
            account.Address.Street2 = strStreet2
            account.Address.Zip = strInput_Zip
            account.Address.State = strState
            account.Address.City = strCity

            'Return Nothing if no bills for that phone number
            If _lstIBills Is Nothing Then
                ' No session write happens on this path, unlike the vendor branches below.
                MyAccount = Nothing
                Exit Function
            Else
                Select Case objReturnBillingVendorType
                    Case Enumerations.BillingVendorType.CSG
                        'start of csg code
                        Dim GetAccountsRequest As EntityEBSServices.GetAccountsRequestCSG
                        Dim AccountCriteria As New EntityEBSServices.AccountCriteriaCSG()

                        ' Activator.GetObject returns a remoting proxy for the URL held in
                        ' application state, so each provider call below is a remote call.
                        ProviderEBSServices = Activator.GetObject(GetType(IEBSServicesProvider), System.Web.HttpContext.Current.Application("RemoteURL_EBSServicesProvider"))
                        ' The loop casts each IBill to BillSummary and updates it in place, so the
                        ' list returned is the same one the lookup produced.
                        For Each item As BLAccount.BillSummary In _lstIBills

                            Dim originalAcctNumber As String = item.AccountNumber
                            ' AccountCriteria is a single instance reused for every bill; only its
                            ' account number changes per iteration.
                            AccountCriteria.Item = originalAcctNumber
                            AccountCriteria.ItemElementName = EntityEBSServices.ItemChoiceTypeCSG.AccountNumber

                            GetAccountsRequest = New EntityEBSServices.GetAccountsRequestCSG(Nothing, AccountCriteria)
                            Dim GetAccountsResponse As EntityEBSServices.GetAccountsResponseCSG = ProviderEBSServices.GetAccountsFromCSG(GetAccountsRequest)

                            ' If any bill's account comes back with no accounts, the whole call
                            ' saves the session and returns Nothing, discarding details already
                            ' filled for earlier bills.
                            If GetAccountsResponse.Accounts IsNot Nothing Then

                                'get additional details
                                Dim CurrentAccount As EntityEBSServices.AccountCSG = GetAccountsResponse.Accounts(0)


                                ' Only the first returned account is used, for the balance and the
                                ' bill's through-date.
                                item.BillAmount = CurrentAccount.CurrentAccountBalance
                                item.BillDuedDate = CurrentAccount.BillingInfo.ThruDate

                                ' Each recognized line of business sets BillDescription from
                                ' Description plus a suffix, so a later match replaces an earlier
                                ' one rather than appending to it.
                                If CurrentAccount.LinesOfBusiness IsNot Nothing Then
                                    For Each lob As EntityEBSServices.LineOfBusiness In CurrentAccount.LinesOfBusiness
                                        Select Case lob.Type
                                            Case EntityEBSServices.LineOfBusinessTypeCSG.HighSpeedInternet
                                                item.BillDescription = item.Description + "and High - Speed Internet  "
                                            Case EntityEBSServices.LineOfBusinessTypeCSG.Telephone
                                                item.BillDescription = item.Description + "and Telephone  "
                                            Case EntityEBSServices.LineOfBusinessTypeCSG.VideoCable
                                                item.BillDescription = item.Description + "and Digital Cable  "
                                        End Select
                                    Next
                                    ' When Description is not empty, BillDescription becomes
                                    ' Description minus its first four characters; for example, a
                                    ' 14-character Description keeps its last 10.
                                    If (item.Description = String.Empty) = False Then
                                        item.BillDescription = Right(item.Description, Len(item.Description) - 4)
                                    End If
                                End If


                            Else
                                ' Session is saved before returning Nothing so the vendor type and
                                ' address already set on the account are kept.
                                SetSession("AccountManager", ValuesForSetSession)
                                MyAccount = Nothing
                                Exit Function
                            End If
                        Next
                        ' Reached only when every bill got account details; the updated input list
                        ' is returned.
                        SetSession("AccountManager", ValuesForSetSession)
                        MyAccount = _lstIBills
                        Exit Function



                    ' ICOMS bills are replaced, not updated: each statement of each bill becomes a
                    ' new BillSummary in _lstnewaccount.
                    Case Enumerations.BillingVendorType.ICOM

                        'Extend logic to include ICOMS account
                        Dim _GetAccountStatementsRequestICOMS As EntityEBSServices.GetAccountStatementsAllRequestICOMS
                        Dim _IcomsHeaderInfo As New EntityEBSServices.IcomsHeaderInfo()
                        ProviderEBSServices = Activator.GetObject(GetType(IEBSServicesProvider), System.Web.HttpContext.Current.Application("RemoteURL_EBSServicesProvider"))
                        Dim strACNo As String
                        Dim str3ACNo As String
                        Dim _lstnewaccount As New List(Of IAccount.IBill)

                        ' Account numbers must be at least 12 characters long. The first three
                        ' select the site and the next nine are sent as the account number;
                        ' Substring throws for shorter values.
                        For Each item As BLAccount.BillSummary In _lstIBills
                            Dim _NewAccountInfo As BLAccount.BillSummary
                            str3ACNo = Left(item.AccountNumber, 3)
                            strACNo = item.AccountNumber.Substring(3, 9)

                            ' For example, "200123456789" gives prefix "200", so SiteId is 1 and
                            ' "123456789" is sent. _IcomsHeaderInfo is shared across iterations,
                            ' so an unlisted prefix keeps the SiteId from the previous bill, or
                            ' the default on the first.
                            Select Case str3ACNo
                                Case "100"
                                    _IcomsHeaderInfo.SiteId = 0
                                Case "200"
                                    _IcomsHeaderInfo.SiteId = 1
                                Case "300"
                                    _IcomsHeaderInfo.SiteId = 2
                                Case "400"
                                    _IcomsHeaderInfo.SiteId = 3
                                Case "500"
                                    _IcomsHeaderInfo.SiteId = 4
                                Case "600"
                                    _IcomsHeaderInfo.SiteId = 5
                            End Select

                            _GetAccountStatementsRequestICOMS = New EntityEBSServices.GetAccountStatementsAllRequestICOMS(_IcomsHeaderInfo, strACNo)
                            Dim _GetAccountStatementsResponseICOMS As EntityEBSServices.GetAccountStatementsAllResponseICOMS = ProviderEBSServices.GetAccountStatementsAllICOMS(_GetAccountStatementsRequestICOMS)

                            ' Statements from every bill summary in the list are collected. A
                            ' summary with no statements is skipped.
                            If (_GetAccountStatementsResponseICOMS.AccountStatementAllInfo IsNot Nothing) AndAlso (_GetAccountStatementsResponseICOMS.AccountStatementAllInfo.Statement IsNot Nothing) Then

                                For Each _item As EntityEBSServices.StatementAll In _GetAccountStatementsResponseICOMS.AccountStatementAllInfo.Statement
                                    ' The new entry's key and AccountNumber are the full original
                                    ' account number with the statement code appended, so
                                    ' statements of one account stay distinct.
                                    _NewAccountInfo = New BLAccount.BillSummary(item.AccountNumber & _item.StatementCode)
                                    _NewAccountInfo.AccountNumber = item.AccountNumber & _item.StatementCode
                                    _NewAccountInfo.BillAmount = _item.BalanceLastStatement
                                    _NewAccountInfo.BillDescription = _item.StatementDescription
                                    ' LastStatementDate is read as yyyyMMdd with the invariant
                                    ' culture. Any other length, including Nothing, leaves
                                    ' BillDuedDate unset.
                                    If Len(_item.LastStatementDate) = 8 Then
                                        _NewAccountInfo.BillDuedDate = DateTime.ParseExact(_item.LastStatementDate, "yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture)
                                    End If

                                    _lstnewaccount.Add(_NewAccountInfo)
                                Next
                            End If

                        Next
                        ' An empty result leaves MyAccount as Nothing, which the caller returns as
                        ' Nothing.
                        If _lstnewaccount.Count > 0 Then MyAccount = _lstnewaccount
                End Select

                ' Reached by the ICOM branch and by any vendor type other than CSG or ICOM; the
                ' latter also returns Nothing.
                SetSession("AccountManager", ValuesForSetSession)

                ' MyAccount stays Nothing on this path unless ICOMS returned statements.
                Exit Function
            End If

        Catch ex As Exception

            Throw ex

        Finally
            ' The proxy reference is dropped whether the call returns or rethrows.
            ProviderEBSServices = Nothing
        End Try
    End Function


#End Region


#Region "Public Methods"

    ''' <summary>
    ''' Public entry point for the bill lookup. It copies MyAccount's bills into a new list, stores
    ''' them on account.Bill and records the supplied email on the account's person.
    ''' </summary>
    Public Overrides Function GetBillingSummaryByTelephoneNumber(ByVal trackingid As String, ByVal telephoneNumber As String, ByVal ZipCode As String, ByVal email As String) As System.Collections.Generic.List(Of IAccount.IBill)

        Try
            ' Must run before MyAccount, which reads and writes the account object.
            Me.PopulateLocalVariables(trackingid)
            Dim _ReturnBillSummary As New List(Of IAccount.IBill)
            Dim _AccountBilling As List(Of IAccount.IBill) = MyAccount(telephoneNumber, ZipCode)
            If _AccountBilling Is Nothing Then
                Return Nothing
            End If
            ' Index 0 is read without a count check, so an empty list from the CSG path throws
            ' here and is logged and rethrown below.
            If _AccountBilling(0).AccountNumber = "0" Then
                'zipcode does not match telephone number handler.
                'Provided Zip Code does not match Telephone Number.
                _ReturnBillSummary.Add(_AccountBilling(0))
                account.Bill = _AccountBilling
                Return _ReturnBillSummary
            End If
            ' The returned list is a separate List holding the same BillSummary objects that
            ' account.Bill references.
            For Each _item As BLAccount.BillSummary In _AccountBilling
                _ReturnBillSummary.Add(_item)
            Next
            account.Bill = _AccountBilling
            ' The email is appended on every successful call and flagged with True, so repeated
            ' lookups add repeated entries.
            If account.Person Is Nothing Then account.Person = New BLAccount.BLMember()
            If account.Person.Email Is Nothing Then account.Person.Email = New List(Of IAccount.IMember.IEmail)
            account.Person.Email.Add(New BLAccount.BLMember.BLEMail(email, True))

            ' Saving here persists account.Bill and the new email entry; the mismatch path above
            ' saves neither.
            SetSession("AccountManager", ValuesForSetSession)
            Return _ReturnBillSummary
        Catch ex As Exception
            ' Failures are logged as Fatal and then rethrown to the caller.
            Common.LogException(ex, Enumerations.ExceptionSeverity.Fatal)
            Throw ex
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Asks the member-services provider to create a webspace login for one provisioning ID. On
    ''' success it records the login on the matching package and returns True; on a service-reported
    ''' failure it stores a display message and returns False.
    ''' </summary>
    Public Overrides Function CreateWebSpaceAccount(ByVal trackingid As String, ByVal userID As String, ByVal password As String, ByVal provisioningID As String) As Boolean
        Dim _req As New EntityMemberServices.CreateWebspaceRequest
        Dim _res As New EntityMemberServices.TheCommonResponse()
        Try

            Me.PopulateLocalVariables(trackingid)

            'Populate request object
            _req.accountId = account.OSSProvidedAccountNumber
            _req.provisionId = provisioningID
            _req.login = CSRLOGIN
            _req.password = CSRPASSWORD
            _req.webspaceLogin = userID
            _req.webspacePassword = password

            'Call Service web method to create webspace account
            Dim _iMemberServicesProvider As IMemberServicesProvider =
            Activator.GetObject(GetType(IMemberServicesProvider),
            System.Web.HttpContext.Current.Application("RemoteURL_MemberServicesProvider"))


            ' The response's Exception flag, not a thrown exception, signals a service-side
            ' failure.
            _res = CType(_iMemberServicesProvider.CreateWebspace(_req), EntityMemberServices.TheCommonResponse)

            'If Successful add keys to PackageID collection in Session return true
            'If failed log error
            If Not _res.Exception Then

                Dim objMSInfo As BLAccount.BLMember.BLMSPackageInfo

                ' Requires account.Person and its MSPackageInfo to be non-null. Only the first
                ' package whose trimmed ID equals provisioningID is updated, and the argument
                ' itself is not trimmed.
                For Each objMSInfo In account.Person.MSPackageInfo

                    If objMSInfo.provisioningIdField.Trim = provisioningID Then
                        objMSInfo.webspaceField = userID
                        Exit For
                    End If

                Next
                ' Returns True even if no package matched, because the remote creation already
                ' succeeded.
                SetSession("AccountManager", ValuesForSetSession)

                Return True
            Else

                Dim _ThrowWalkenException As Boolean = True

                ' With the flag True, the condition reduces to DraviVio_Friendly_Messages IsNot
                ' Nothing, so service-supplied friendly text is preferred over the generic
                ' message.
                If _ThrowWalkenException = (_res.DraviVio_Friendly_Messages Is Nothing) = False Then
                    _LastCCOMDisplayFriendlyExceptionMessage = _res.DraviVio_Friendly_Messages
                Else
                    _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to take your request at this time."
                End If

                SetSession("AccountManager", ValuesForSetSession)
                ' The raw service message goes only to the log; users see the friendly text.
                Common.LogException(New Exception("Account Manager -Create Webspace account failed as:" & _
                                               _res.ExceptionMessage), Enumerations.ExceptionSeverity.Critical)

                Return False
            End If

        Catch ex As Exception

            ' Unexpected exceptions are logged as Critical and rethrown, unlike the False return
            ' used for service-reported failures.
            Common.LogException(ex, Enumerations.ExceptionSeverity.Critical)
            Throw ex
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Mirrors CreateWebSpaceAccount but removes the login. The webspace login to delete is read
    ''' from the stored package info, and it is cleared there after success.
    ''' </summary>
    Public Overrides Function RemoveWebSpaceAccount(ByVal trackingid As String, ByVal provisioningID As String) As Boolean
        Dim _req As New EntityMemberServices.RemoveWebspaceRequest
        Dim _res As New EntityMemberServices.TheCommonResponse()
        Try

            Me.PopulateLocalVariables(trackingid)

            'Create Request Object 
            _req.accountId = account.OSSProvidedAccountNumber
            _req.CSRlogin = CSRLOGIN
            _req.CSRpassword = CSRPASSWORD
            _req.provisionId = provisioningID

            ' Both sides are trimmed here, unlike in CreateWebSpaceAccount. If no package matches,
            ' webspaceLogin is left unset on the request.
            For Each objMSInfo As BLAccount.BLMember.BLMSPackageInfo In account.Person.MSPackageInfo
                If objMSInfo.provisioningIdField.Trim = provisioningID.Trim Then
                    _req.webspaceLogin = objMSInfo.webspaceField
                    Exit For
                End If
            Next

            'Call Service web method to remove webspace account
            Dim _iMemberServicesProvider As IMemberServicesProvider =
              Activator.GetObject(GetType(IMemberServicesProvider),
              System.Web.HttpContext.Current.Application("RemoteURL_MemberServicesProvider"))


            ' The lookup above must run before this call because the request carries the stored
            ' webspace login.
            _res = CType(_iMemberServicesProvider.RemoveWebspace(_req), EntityMemberServices.TheCommonResponse)

            'If Successful clear the webspace name in Session and return true
            'If failed log error
            If Not _res.Exception Then
                ' Setting webspaceField to Nothing makes this package eligible for a refresh in
                ' CheckWebSpaceAccount.
                For Each objMSInfo As BLAccount.BLMember.BLMSPackageInfo In account.Person.MSPackageInfo
                    If objMSInfo.provisioningIdField.Trim = provisioningID.Trim Then
                        objMSInfo.webspaceField = Nothing
                        Exit For
                    End If
                Next
                SetSession("AccountManager", ValuesForSetSession)

                Return True


            Else


                Dim _ThrowWalkenException As Boolean = True

                If _ThrowWalkenException = (_res.DraviVio_Friendly_Messages Is Nothing) = False Then
                    _LastCCOMDisplayFriendlyExceptionMessage = _res.DraviVio_Friendly_Messages
                Else
                    _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to take your request at this time."
                End If

                SetSession("AccountManager", ValuesForSetSession)
                Common.LogException(New Exception("Account Manager -Remove Webspace account failed as:" & _
                                               _res.ExceptionMessage), Enumerations.ExceptionSeverity.Critical)
                Return False
            End If

        Catch ex As Exception
            Common.LogException(ex, Enumerations.ExceptionSeverity.Critical)
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Returns False unless a refresh actually runs. The refresh runs only when "webspace" is not
    ''' yet in the cached property names and some package has no webspace name.
    ''' </summary>
    Public Overrides Function CheckWebSpaceAccount(ByVal trackingid As String) As Boolean
        ' Called outside the Try, so exceptions from it are not logged here.
        PopulateLocalVariables(trackingid)
        Try

            If account Is Nothing = False Then
                If account.MyAccountCachedPropertyNames Is Nothing = False Then
                    If (account.MyAccountCachedPropertyNames.Contains("webspace") = False) Then
                        If account.Person Is Nothing = False Then
                            If account.Person.MSPackageInfo Is Nothing = False Then
                                If account.Person.MSPackageInfo.Count > 0 Then
                                    For Each objMSPackageInfo As BLAccount.BLMember.BLMSPackageInfo In account.Person.MSPackageInfo
                                        ' Returns on the first package lacking a name; the refresh
                                        ' reloads all packages at once, so further iterations are
                                        ' unnecessary.
                                        If objMSPackageInfo.webspaceField Is Nothing Then

                                            Return UpdateMyAccountWebSpaceNameInAccountObject()
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception

            Common.LogException(ex, Enumerations.ExceptionSeverity.Critical)
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' Fetches the webspace summary for the account and merges each package's provisioning ID and
    ''' webspace name into account.Person.MSPackageInfo. It returns True only when at least one
    ''' package was returned.
    ''' </summary>
    Private Function UpdateMyAccountWebSpaceNameInAccountObject() As Boolean
        Dim _res As New DraviVio.CommonEntities.Library.EntityMemberServices.GetMSWebspaceSummaryRequest
        Dim _res2 As New DraviVio.CommonEntities.Library.EntityMemberServices.GetMSWebspaceSummaryResponse
        _res.accountId = account.OSSProvidedAccountNumber
        _res.type = "WEBSPACE"
        _res.csrlogin = CSRLOGIN
        _res.csrpassword = CSRPASSWORD

        ' "webspace" is marked cached before the remote call, so a failed or empty fetch still
        ' stops CheckWebSpaceAccount from retrying.
        If Not account.MyAccountCachedPropertyNames.Contains("webspace") Then
            account.MyAccountCachedPropertyNames.Add("webspace")
            SetSession("AccountManager", ValuesForSetSession)
        End If

        ' The same application-state URL as the create and remove calls selects the
        ' member-services proxy.
        Dim _iMemberServicesProvider As IMemberServicesProvider = Activator.GetObject(GetType(DraviVio.CommonEntities.Library.IMemberServicesProvider), System.Web.HttpContext.Current.Application("RemoteURL_MemberServicesProvider"))
        _res2 = DirectCast(_iMemberServicesProvider.GetMSWebspaceSummary(_res), DraviVio.CommonEntities.Library.EntityMemberServices.GetMSWebspaceSummaryResponse)


        ' Three outcomes return False: a null response, a null or empty packageArray, and a
        ' service exception. Only the exception case sets a display message.
        If Not _res2 Is Nothing Then
            If Not _res2.Exception Then
                If Not _res2.packageArray Is Nothing Then
                    If _res2.packageArray.Length > 0 Then

                        Dim _objMSPackageInfo As BLAccount.BLMember.BLMSPackageInfo
                        Dim CountIndex As Integer
                        ' Each returned package is copied into a new BLMSPackageInfo, whose
                        ' webspaceField stays unset when the service sends none.
                        For CountIndex = 0 To _res2.packageArray.GetUpperBound(0)
                            _objMSPackageInfo = New BLAccount.BLMember.BLMSPackageInfo
                            _objMSPackageInfo.provisioningIdField = _res2.packageArray(CountIndex).provisioningId
                            If Not _res2.packageArray(CountIndex).webspace Is Nothing Then
                                _objMSPackageInfo.webspaceField = _res2.packageArray(CountIndex).webspace
                            End If

                            If account Is Nothing Then
                                account = New BLAccount
                            End If
                            If account.Person Is Nothing Then
                                account.Person = New BLAccount.BLMember
                            End If
                            If account.Person.MSPackageInfo Is Nothing Then
                                account.Person.MSPackageInfo = New List(Of IAccount.IMember.IMemberServicePackageInfo)
                            End If

                            ' A returned package is added only when the list is empty at that
                            ' moment; otherwise it only updates existing entries with an equal
                            ' trimmed provisioning ID.
                            If account.Person.MSPackageInfo.Count > 0 Then

                                For Each objMSPackageInfo As BLAccount.BLMember.BLMSPackageInfo In account.Person.MSPackageInfo

                                    If objMSPackageInfo.webspaceField Is Nothing Then
                                        objMSPackageInfo.webspaceField = ""
                                    End If
                                    ' Existing entries with no name are first set to "" on each
                                    ' pass, so afterwards unmatched entries hold "" instead of
                                    ' Nothing.
                                    If objMSPackageInfo.provisioningIdField.Trim = _objMSPackageInfo.provisioningIdField.Trim Then
                                        objMSPackageInfo.webspaceField = _objMSPackageInfo.webspaceField
                                    End If
                                Next
                            Else
                                'call add if invalid
                                account.Person.MSPackageInfo.Add(_objMSPackageInfo)
                            End If

                        Next

                        ' Session is saved only on this success path; the earlier write covers
                        ' only the cache marker.
                        SetSession("AccountManager", ValuesForSetSession)
                        Return True
                    Else
                        Return False


                    End If
                Else
                    Return False
                End If
            Else




                Dim _ThrowWalkenException As Boolean = True

                ' Reduces to DraviVio_Friendly_Messages IsNot Nothing, as in the create and
                ' remove methods.
                If _ThrowWalkenException = (_res2.DraviVio_Friendly_Messages Is Nothing) = False Then
                    _LastCCOMDisplayFriendlyExceptionMessage = _res2.DraviVio_Friendly_Messages
                Else
                    _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to take your request at this time."
                End If

                ' Persists the stored display message and the cache marker added earlier.
                SetSession("AccountManager", ValuesForSetSession)
                Return False
            End If
        Else
            Return False
        End If


    End Function


End Class
