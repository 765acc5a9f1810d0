' Authenticates a member by login ID, security question and answer through a .NET Remoting
' member-services proxy. It can also check the service-address zip code, and it keeps a
' per-session failed-attempt counter and a friendly error message. Billing helpers turn a
' billing-system link response into either a plain URL, with its parts cached in session, or an
' HTML anchor stored on the account, choosing the format by a trimmed, lower-cased billing-system
' code. A summary routine fetches bill data from a remoted billing provider and maps it into
' BillSummary objects: one for the first account of one vendor kind, or one per statement for the
' other. A package routine drops packages whose descriptions contain fixed substrings and
' renumbers the rest. The authentication, URL and summary methods read HttpContext.Current, so
' they need a live web request.
#Region " Imports "

Imports DraviVio.CommonEntities.Library.Enumerations
Imports System.Collections.Generic
Imports DraviVio.CommonEntities.Library
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports DraviVio.CommonEntities.Library.EntityOperations
Imports DraviVio.WebSite.Library.ConfigProvider
Imports DraviVio.WebSite.Library.Enumerations
Imports System.Linq
Imports System.Runtime.Remoting
Imports System.Web

#End Region

#Region " Partial Class "
''' ----------------------------------------------------------------------------
''' Class	            : BLAccountManager
'''
''' ----------------------------------------------------------------------------
''' <remarks>
''' </remarks>
''' ----------------------------------------------------------------------------
Partial Public Class BLAccountManager
    Inherits DraviVio.CommonEntities.Library.AccountClient

#Region " Variables "
#End Region

#Region "Properties"


#End Region

#Region "Partial Overrides Implementation"

#Region "AuthenticateLoginSecretQA"
    ''' <summary>
    ''' determine whether or not the given username/password combination is valid & authenticated
    ''' </summary>
    ''' <param name="loginID"></param>
    ''' <param name="password"></param>
    ''' <param name="zipCode"></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' Added optional parameter validateZipCode, default value is
    ''' false. this is useful in comparing users security question with the
    ''' zipcode if required (as part of MsUserAccountBrand 2.0 update)
    ''' </remarks>
    Public Overrides Function AuthenticateLoginSecretQA(ByVal trackingid As String, ByVal loginID As String, ByVal secretQuestion As String, ByVal secretAnswer As String, ByVal zipCode As String, Optional ByVal validateZipCode As Boolean = False) As Boolean

        ' The response is created before the Try block so the Catch block can inspect it; after a
        ' failure it holds either this empty instance or whatever the remote call returned.
        Dim rqCredentials As New DraviVio.CommonEntities.Library.EntityMemberServices.AuthenticateLoginSecretQARequest
        Dim rsCredentials As New DraviVio.CommonEntities.Library.EntityMemberServices.AuthenticateLoginSecretQAResponse
        Try
            Call PopulateLocalVariables(trackingid)
            ' A missing account object is created here so that the success path below can always
            ' store the login ID on it.
            If Me.account Is Nothing Then
                Me.account = New DraviVio.CommonEntities.Library.BLAccount
            End If
            rqCredentials.csrLogin = CSRLOGIN
            rqCredentials.csrPassword = CSRPASSWORD
            rqCredentials.LoginID = loginID
            rqCredentials.SecurityAnswer = secretAnswer
            rqCredentials.SecurityQuestion = secretQuestion
            ' Activator.GetObject only builds a Remoting proxy for the URL held in application
            ' state; no call is made until the next line, so connection failures surface there and
            ' land in Catch.
            Dim objMemberServiceProvider As DraviVio.CommonEntities.Library.IMemberServicesProvider = _
            DirectCast(System.Activator.GetObject(GetType(DraviVio.CommonEntities.Library.IMemberServicesProvider), HttpContext.Current.Application("RemoteURL_MemberServicesProvider")), DraviVio.CommonEntities.Library.IMemberServicesProvider)
            rsCredentials = objMemberServiceProvider.AuthenticateLoginSecretQA(rqCredentials)

            ' Exception = False is the success signal. The failed-attempt counter is cleared
            ' first, so a later zip mismatch returns False without counting as a failed attempt.
            If rsCredentials.Exception = False Then
                HttpContext.Current.Session.Item("MYACCOUNT_SECRETQA_FAILED_TotalAttemptCount") = Nothing
                ' Zip validation runs only when the caller opts in. There are three distinct
                ' failures: no stored zip (cannot validate), no supplied zip (message prefixed 4),
                ' or a mismatch (prefixed 3). Each saves session before returning False, and the
                ' Finally block saves it again.
                If validateZipCode = True Then
                    If Not rsCredentials.zipCode Is Nothing Then
                        If Not zipCode Is Nothing Then
                            ' This is an ordinal prefix match after trimming both sides. A stored
                            ' '12345' accepts an entered '12345-6789' or '123456789', while a
                            ' stored '12345-6789' rejects an entered '12345'. An empty stored zip
                            ' accepts any entered value.
                            If zipCode.Trim().StartsWith(rsCredentials.zipCode.Trim(), System.StringComparison.Ordinal) Then 'If userSearchZip And vendorProfileZip matches (9-digit)
                            Else
                                _LastCCOMDisplayFriendlyExceptionMessage = "3 - The Service Address Zip Code provided does not match our records."
                                Me.SetSession("AccountManager", ValuesForSetSession)
                                Return False
                            End If
                        Else
                            _LastCCOMDisplayFriendlyExceptionMessage = "4 - The Service Address Zip Code provided does not match our records."
                            Me.SetSession("AccountManager", ValuesForSetSession)
                            Return False
                        End If
                    Else
                        _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to validate your Service Address Zip Code at this time."
                        Me.SetSession("AccountManager", ValuesForSetSession)
                        Return False
                    End If
                End If
                ' The login ID is recorded on the account only on success, including a passed zip
                ' check when one was requested.
                Me.account.LoginID = loginID
                Return True
            End If

            ' Failure bookkeeping: if either session key is absent, a fresh window starts. Its
            ' expiry is now plus the configured lockout minutes, stored as a tick-count string,
            ' and its count is '1'. Otherwise the count is parsed and incremented, so '2' becomes
            ' '3', and the expiry stays as first set. This method only records these values and
            ' never compares them.
            If HttpContext.Current.Session.Item("MYACCOUNT_SECRETQA_FAILED_ExpireDateTime") Is Nothing Or HttpContext.Current.Session.Item("MYACCOUNT_SECRETQA_FAILED_TotalAttemptCount") Is Nothing Then
                HttpContext.Current.Session.Item("MYACCOUNT_SECRETQA_FAILED_ExpireDateTime") = Now.AddMinutes(CType(HttpContext.Current.Application("MYACCOUNT_SECRETQA_FAILED_LOCKOUT_WAIT_MINUTES"), Integer)).Ticks.ToString()
                HttpContext.Current.Session.Item("MYACCOUNT_SECRETQA_FAILED_TotalAttemptCount") = "1"
            Else
                HttpContext.Current.Session.Item("MYACCOUNT_SECRETQA_FAILED_TotalAttemptCount") = (CType(HttpContext.Current.Session.Item("MYACCOUNT_SECRETQA_FAILED_TotalAttemptCount"), Integer) + 1).ToString()
            End If

            ' The flag is always True, so the comparison reduces to whether the service sent a
            ' friendly message: that text is used if present, otherwise the generic one.
            Dim IsCYMETIAExceptionRetrievingMessageStatusByCYMETIA As Boolean = True
            If IsCYMETIAExceptionRetrievingMessageStatusByCYMETIA = (Not rsCredentials.DraviVio_Friendly_Messages Is Nothing) Then
                _LastCCOMDisplayFriendlyExceptionMessage = rsCredentials.DraviVio_Friendly_Messages
            Else
                _LastCCOMDisplayFriendlyExceptionMessage = "Could not authenticate username/Security question/Security answer combination at this time." ' Friendly Error Message
            End If
            ' The failure is logged at pager severity with the service's raw ExceptionMessage,
            ' while the user only ever sees the friendly text.
            Common.LogException(New Exception("Account Manager - AuthenticateLoginSecretQA failed as:" & rsCredentials.ExceptionMessage), ExceptionSeverity.Pager)
            Return False
        Catch ex As Exception
            ' A thrown error here is swallowed. Only the friendly message is set, nothing is
            ' logged, and the function returns the Boolean default, False. The attempt counters
            ' change only if execution had already reached them.
            If (rsCredentials Is Nothing) = False Then
                Dim IsCYMETIAExceptionRetrievingMessageStatusByCYMETIA As Boolean = True
                If IsCYMETIAExceptionRetrievingMessageStatusByCYMETIA = (Not rsCredentials.DraviVio_Friendly_Messages Is Nothing) Then
                    _LastCCOMDisplayFriendlyExceptionMessage = rsCredentials.DraviVio_Friendly_Messages
                Else
                    _LastCCOMDisplayFriendlyExceptionMessage = "Could not authenticate username/Security question/Security answer combination at this time." ' Friendly Error Message
                End If
            Else
                _LastCCOMDisplayFriendlyExceptionMessage = "Could not authenticate username/Security question/Security answer combination at this time." ' Friendly Error Message
            End If
        Finally
            ' This runs on every exit, including the early Return statements and the Catch path,
            ' so session state is always saved under the AccountManager key.
            Me.SetSession("AccountManager", ValuesForSetSession)
        End Try

    End Function

#End Region

#Region "GetMSBillingSystemLink"

    ''' <summary>
    ''' Returns a query-string URL for the billing system and caches the line-feed-free parts in
    ''' session keys URL, d, k and s. If Me.account is Nothing, it returns Nothing and touches
    ''' nothing. If the response has Exception set or is missing billingSys, URL, d, s or k, it also
    ''' clears account.BillingSystemURL.
    ''' </summary>
    Private Function GetBillingVendorLinkURL(ByVal objMSBillingSystemLinkResponse As DraviVio.CommonEntities.Library.EntityMemberServices.GetMSBillingSystemLinkResponse) As String
        If Not Me.account Is Nothing Then
            If Not objMSBillingSystemLinkResponse Is Nothing AndAlso Not objMSBillingSystemLinkResponse.Exception AndAlso _
               Not objMSBillingSystemLinkResponse.billingSys Is Nothing AndAlso _
               Not objMSBillingSystemLinkResponse.URL Is Nothing AndAlso Not objMSBillingSystemLinkResponse.d Is Nothing AndAlso Not objMSBillingSystemLinkResponse.s Is Nothing AndAlso Not objMSBillingSystemLinkResponse.k Is Nothing Then
                ' The code is trimmed and lower-cased, so a value with different case or
                ' surrounding spaces still matches; an unrecognized code returns Nothing without
                ' writing session.
                Select Case objMSBillingSystemLinkResponse.billingSys.Trim.ToLower

                    Case "csg"
                        ' Chr(10) line feeds are removed from each part before caching or joining.
                        ' With URL 'pay.aspx', d 'A', k 'B' and s 'C', this branch returns
                        ' 'pay.aspx?d=A&k=B&s=C'.
                        HttpContext.Current.Session("URL") = objMSBillingSystemLinkResponse.URL.Replace(Chr(10), "") ' removing the new line command from the URL
                        HttpContext.Current.Session("d") = objMSBillingSystemLinkResponse.d.Replace(Chr(10), "")
                        HttpContext.Current.Session("k") = objMSBillingSystemLinkResponse.k.Replace(Chr(10), "")
                        HttpContext.Current.Session("s") = objMSBillingSystemLinkResponse.s.Replace(Chr(10), "") 'removing the new line command from the s variable

                        Return objMSBillingSystemLinkResponse.URL.Replace(Chr(10), "") + "?d=" + objMSBillingSystemLinkResponse.d.Replace(Chr(10), "") + "&k=" + objMSBillingSystemLinkResponse.k.Replace(Chr(10), "") + "&s=" + objMSBillingSystemLinkResponse.s.Replace(Chr(10), "")

                    Case "icoms"
                        ' The session caching matches the branch above, but the returned URL
                        ' carries only d; with the same inputs it yields 'pay.aspx?d=A', and k and
                        ' s are available only from session.
                        HttpContext.Current.Session("URL") = objMSBillingSystemLinkResponse.URL.Replace(Chr(10), "") ' removing the new line command from the URL
                        HttpContext.Current.Session("d") = objMSBillingSystemLinkResponse.d.Replace(Chr(10), "")
                        HttpContext.Current.Session("k") = objMSBillingSystemLinkResponse.k.Replace(Chr(10), "")
                        HttpContext.Current.Session("s") = objMSBillingSystemLinkResponse.s.Replace(Chr(10), "")

                        Return objMSBillingSystemLinkResponse.URL.Replace(Chr(10), "") + "?d=" + objMSBillingSystemLinkResponse.d.Replace(Chr(10), "")

                    Case Else
                        Return Nothing
                End Select
            Else
                Me.account.BillingSystemURL = Nothing
            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' constructs the billing system link from the response object and assigns it to the account object
    ''' </summary>
    ''' <param name="objMSBillingSystemLinkResponse"></param>      
    Private Sub AssignBillingSystemLinkToAcctObj(ByVal objMSBillingSystemLinkResponse As DraviVio.CommonEntities.Library.EntityMemberServices.GetMSBillingSystemLinkResponse)
        ' Stores an HTML anchor on the account instead of returning a URL, with the same
        ' completeness checks as GetBillingVendorLinkURL. Values are used as received, without
        ' line-feed removal, and an unrecognized code leaves BillingSystemURL unchanged.
        If Not Me.account Is Nothing Then
            If Not objMSBillingSystemLinkResponse Is Nothing AndAlso Not objMSBillingSystemLinkResponse.Exception AndAlso _
               Not objMSBillingSystemLinkResponse.billingSys Is Nothing AndAlso _
               Not objMSBillingSystemLinkResponse.URL Is Nothing AndAlso Not objMSBillingSystemLinkResponse.d Is Nothing AndAlso Not objMSBillingSystemLinkResponse.s Is Nothing AndAlso Not objMSBillingSystemLinkResponse.k Is Nothing Then
                Select Case objMSBillingSystemLinkResponse.billingSys.Trim.ToLower

                    Case "csg"
                        ' This branch links with d only, giving href 'pay.aspx?d=A'. The next
                        ' branch appends k and s, giving 'pay.aspx?d=A&k=B&s=C'; both open in a
                        ' new window via target _blank.
                        Me.account.BillingSystemURL = "<a href=""" + objMSBillingSystemLinkResponse.URL + "?d=" + objMSBillingSystemLinkResponse.d + """ target=""_blank"">Northwind BillPay</a>"

                    Case "icoms"
                        Me.account.BillingSystemURL = "<a href=""" + objMSBillingSystemLinkResponse.URL + "?d=" + objMSBillingSystemLinkResponse.d + _
                                                     "&k=" + objMSBillingSystemLinkResponse.k + "&s=" + objMSBillingSystemLinkResponse.s + _
                                                    """ target=""_blank"">Northwind BillPay</a>"

                End Select
            Else
                Me.account.BillingSystemURL = Nothing
            End If
        End If

    End Sub

    ''' <summary>
    ''' constructs the billing system link from the response object and assigns it to the account object
    ''' </summary>
    ''' <param name="objMSBillingSystemLinkResponse"></param>      
    Private Sub AssignBillingSystemLinkToAcctObj(ByVal objMSBillingSystemLinkResponse As DraviVio.WebSite.Library.ConfigProvider.GetMSBillingSystemLinkResponse)
        ' This overload takes the response type from ConfigProvider; its checks and anchor output
        ' match the overload above, so a change to the link format belongs in both.
        If Not Me.account Is Nothing Then
            If Not objMSBillingSystemLinkResponse Is Nothing AndAlso Not objMSBillingSystemLinkResponse.Exception AndAlso _
               Not objMSBillingSystemLinkResponse.billingSys Is Nothing AndAlso _
               Not objMSBillingSystemLinkResponse.URL Is Nothing AndAlso Not objMSBillingSystemLinkResponse.d Is Nothing AndAlso Not objMSBillingSystemLinkResponse.s Is Nothing AndAlso Not objMSBillingSystemLinkResponse.k Is Nothing Then
                Select Case objMSBillingSystemLinkResponse.billingSys.Trim.ToLower

                    Case "csg"
                        Me.account.BillingSystemURL = "<a href=""" + objMSBillingSystemLinkResponse.URL + "?d=" + objMSBillingSystemLinkResponse.d + """ target=""_blank"">Northwind BillPay</a>"

                    Case "icoms"
                        Me.account.BillingSystemURL = "<a href=""" + objMSBillingSystemLinkResponse.URL + "?d=" + objMSBillingSystemLinkResponse.d + _
                                                     "&k=" + objMSBillingSystemLinkResponse.k + "&s=" + objMSBillingSystemLinkResponse.s + _
                                                    """ target=""_blank"">Northwind BillPay</a>"

                End Select
            Else
                Me.account.BillingSystemURL = Nothing
            End If
        End If

    End Sub
#End Region

#End Region

#Region "Friend/Private Account manager methods :  the ones used with in DraviVio.WebSite.Library only"

#Region "GetEBSBillingSummaryInfo"

    ''' <summary>
    ''' Returns bill summaries for one account from the remoted billing provider, shaping the
    ''' request by vendor. An unrecognized vendor falls through Case Else and returns Nothing, as
    ''' does a response lacking the needed data. Exceptions are rethrown to the caller.
    ''' </summary>
    Private Function GetEBSBillingSummaryInfo(ByVal BillVendor As DraviVio.CommonEntities.Library.Enumerations.BillingVendorType, ByVal AccountNumber As String, ByVal strSiteID As String) As List(Of DraviVio.CommonEntities.Library.IAccount.IBill)
        Dim rpObjBillServicesProvider As DraviVio.CommonEntities.Library.IEBSServicesProvider
        Try
            Dim arrBillObj As New List(Of DraviVio.CommonEntities.Library.IAccount.IBill)
            Select Case BillVendor
                Case CommonEntities.Library.Enumerations.BillingVendorType.CSG
                    Dim acctCriteriaCSG As New DraviVio.CommonEntities.Library.EntityEBSServices.AccountCriteriaCSG
                    acctCriteriaCSG.Item = AccountNumber
                    acctCriteriaCSG.ItemElementName = DraviVio.CommonEntities.Library.EntityEBSServices.ItemChoiceTypeCSG.BAN
                    ' The account number goes in as the criteria item tagged BAN; the request's
                    ' first constructor argument is passed as Nothing.
                    Dim getAcctRequestCSG As New DraviVio.CommonEntities.Library.EntityEBSServices.GetAccountsRequestCSG(Nothing, acctCriteriaCSG)

                    rpObjBillServicesProvider = _
                                    DirectCast(System.Activator.GetObject(GetType(DraviVio.CommonEntities.Library.IEBSServicesProvider), HttpContext.Current.Application("RemoteURL_EBSServicesProvider")), DraviVio.CommonEntities.Library.IEBSServicesProvider)

                    Dim getAcctResponseCSG As DraviVio.CommonEntities.Library.EntityEBSServices.GetAccountsResponseCSG = rpObjBillServicesProvider.GetAccountsFromCSG(getAcctRequestCSG)

                    ' The summary is built with the plain account number before the response is
                    ' checked, but it is returned only when Accounts is non-Nothing.
                    Dim objBill As New DraviVio.CommonEntities.Library.BLAccount.BillSummary(AccountNumber)
                    ' Only Accounts(0) is read; any further accounts in the response are ignored.
                    If Not (getAcctResponseCSG.Accounts Is Nothing) Then
                        'populating billing information first for the object "objBill" constructed above
                        objBill.BillAmount = getAcctResponseCSG.Accounts(0).CurrentAccountBalance
                        objBill.BillDuedDate = getAcctResponseCSG.Accounts(0).BillingInfo.ThruDate

                        If Not getAcctResponseCSG.Accounts(0).LinesOfBusiness Is Nothing Then
                            'populating the description information. Description field is populated based on whether TV, Voice data or Internet data
                            Dim objLOB As DraviVio.CommonEntities.Library.EntityEBSServices.LineOfBusiness
                            ' Each recognized line of business appends 'and <name>' plus two
                            ' trailing spaces; other types add nothing.
                            For Each objLOB In getAcctResponseCSG.Accounts(0).LinesOfBusiness
                                Select Case objLOB.Type
                                    Case DraviVio.CommonEntities.Library.EntityEBSServices.LineOfBusinessTypeCSG.internet
                                        objBill.BillDescription = objBill.Description & "and High - Speed Internet  "
                                    Case DraviVio.CommonEntities.Library.EntityEBSServices.LineOfBusinessTypeCSG.telephone
                                        objBill.BillDescription = objBill.Description & "and Telephone  "
                                    Case DraviVio.CommonEntities.Library.EntityEBSServices.LineOfBusinessTypeCSG.video
                                        objBill.BillDescription = objBill.Description & "and Digital Cable  "
                                End Select
                            Next
                            ' Right keeps all but the first four characters, which drops the
                            ' leading 'and '. For internet then telephone, 'and High - Speed
                            ' Internet  and Telephone  ' becomes 'High - Speed Internet  and
                            ' Telephone  '.
                            If objBill.Description <> String.Empty Then
                                objBill.BillDescription = Right(objBill.Description, Len(objBill.Description) - 4)
                            End If
                        End If
                    Else
                        Return Nothing
                    End If
                    arrBillObj.Add(objBill)
                    Return arrBillObj

                Case CommonEntities.Library.Enumerations.BillingVendorType.ICOM
                    Dim icomsHeaderInfo As New DraviVio.CommonEntities.Library.EntityEBSServices.IcomsHeaderInfo
                    ' Site id strings '100' through '600', in steps of 100, map to enum values;
                    ' any other string leaves SiteId at its default, and the request is still
                    ' sent.
                    Select Case strSiteID
                        Case "100"
                            icomsHeaderInfo.SiteId = DraviVio.CommonEntities.Library.EntityEBSServices.SiteId._100
                        Case "200"
                            icomsHeaderInfo.SiteId = DraviVio.CommonEntities.Library.EntityEBSServices.SiteId._200
                        Case "300"
                            icomsHeaderInfo.SiteId = DraviVio.CommonEntities.Library.EntityEBSServices.SiteId._300
                        Case "400"
                            icomsHeaderInfo.SiteId = DraviVio.CommonEntities.Library.EntityEBSServices.SiteId._400
                        Case "500"
                            icomsHeaderInfo.SiteId = DraviVio.CommonEntities.Library.EntityEBSServices.SiteId._500
                        Case "600"
                            icomsHeaderInfo.SiteId = DraviVio.CommonEntities.Library.EntityEBSServices.SiteId._600
                    End Select

                    Dim strAcctNumber As String
                    ' Takes nine characters starting at index 3, so the account number needs at
                    ' least 12 characters; '123456789012' yields '456789012'. Shorter input throws
                    ' ArgumentOutOfRangeException, which is rethrown.
                    strAcctNumber = AccountNumber.Substring(3, 9)


                    Dim SubscriberNumber As New DraviVio.CommonEntities.Library.EntityEBSServices.GetAccountStatementsAllRequestICOMS(icomsHeaderInfo, strAcctNumber)
                    rpObjBillServicesProvider = _
                                   DirectCast(System.Activator.GetObject(GetType(DraviVio.CommonEntities.Library.IEBSServicesProvider), HttpContext.Current.Application("RemoteURL_EBSServicesProvider")), DraviVio.CommonEntities.Library.IEBSServicesProvider)

                    Dim getAcctStatementsAllResponseICOMS As DraviVio.CommonEntities.Library.EntityEBSServices.GetAccountStatementsAllResponseICOMS = rpObjBillServicesProvider.GetAccountStatementsAllICOMS(SubscriberNumber)
                    Dim objBill As DraviVio.CommonEntities.Library.BLAccount.BillSummary

                    ' A missing statement info block or statement list returns Nothing, while a
                    ' present but empty list returns an empty list.
                    If Not getAcctStatementsAllResponseICOMS.AccountStatementAllInfo Is Nothing Then
                        If Not getAcctStatementsAllResponseICOMS.AccountStatementAllInfo.Statement Is Nothing Then
                            Dim objStatement As DraviVio.CommonEntities.Library.EntityEBSServices.StatementAll
                            For Each objStatement In getAcctStatementsAllResponseICOMS.AccountStatementAllInfo.Statement
                                ' One BillSummary is made per statement. Its AccountNumber is the
                                ' full input number with the statement code appended, so
                                ' '123456789012' with code 'A1' becomes '123456789012A1'.
                                objBill = New DraviVio.CommonEntities.Library.BLAccount.BillSummary(AccountNumber)
                                objBill.AccountNumber = AccountNumber & objStatement.StatementCode
                                objBill.BillAmount = objStatement.BalanceLastStatement
                                objBill.BillDescription = objStatement.StatementDescription
                                ' An eight-character yyyyMMdd value is parsed with the
                                ' invariant culture. Any other length leaves the due date unset.
                                If Len(objStatement.LastStatementDate) = 8 Then
                                    ' ParseExact throws FormatException for eight characters that
                                    ' do not form a valid yyyyMMdd date, and the Catch block
                                    ' rethrows it.
                                    objBill.BillDuedDate = DateTime.ParseExact(objStatement.LastStatementDate, "yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture)
                                End If
                                arrBillObj.Add(objBill)
                            Next
                        Else
                            Return Nothing
                        End If
                    Else
                        Return Nothing
                    End If
                    Return arrBillObj
                Case Else
            End Select
        Catch ex As Exception
            ' Rethrows to the caller; the Finally block only drops the local proxy reference.
            Throw ex
        Finally
            rpObjBillServicesProvider = Nothing
        End Try
    End Function
#End Region 'GetEBSBillingSummaryInfo
#End Region

#Region "Private Commented methods"
    ''' <summary>
    ''' Removes packages whose lower-cased description contains either of two fixed substrings, and
    ''' renumbers the provisioning ids of those kept. It enumerates the original list while removing
    ''' entries from a copy, then replaces MSPackageInfo with a fresh list holding the kept packages
    ''' in their original order.
    ''' </summary>
    Private Sub RemoveNonDisplayablePackagesFromAccountObj()

        If Not Me.account Is Nothing Then 'account object
            If Not Me.account.Person Is Nothing Then 'user object
                If Not Me.account.Person.MSPackageInfo Is Nothing Then 'MS packages list object
                    Dim newMSPackagesList As New List(Of DraviVio.CommonEntities.Library.BLAccount.BLMember.BLMSPackageInfo)   'new list object
                    For Each packageItem As BLAccount.BLMember.BLMSPackageInfo In Me.account.Person.MSPackageInfo 'loop throgh packages list object
                        newMSPackagesList.Add(packageItem)

                    Next packageItem

                    For Each packageItem As BLAccount.BLMember.BLMSPackageInfo In Me.account.Person.MSPackageInfo 'loop throgh packages list object
                        If Not packageItem Is Nothing Then 'an individual package object
                            Dim scrubbedPackageObject As New BLAccount.BLMember.BLMSPackageInfo

                            If Not packageItem.descriptionField Is Nothing Then
                                Dim BUNDLE As Boolean = True
                                If packageItem.descriptionField.ToLower.Contains("moxi") = BUNDLE OrElse packageItem.descriptionField.ToLower.Contains("voice") = BUNDLE Then
                                    newMSPackagesList.Remove(packageItem)

                                    'Re construct provisionID after deleting the packages
                                    Dim newProvisionID As Integer = 0
                                    ' After each removal, the remaining packages are numbered 1 to
                                    ' n in list order; A, B (matching), C leaves A as '1' and C as
                                    ' '2'. The copy holds the same package objects, so this
                                    ' renumbering changes them wherever else they are referenced.
                                    For Each package As BLAccount.BLMember.BLMSPackageInfo In newMSPackagesList
                                        newProvisionID += 1
                                        package.provisioningIdField = newProvisionID.ToString
                                    Next

                                End If
                            End If

                        End If
                    Next packageItem

                    'Re populate old list object with new list object 
                    Me.account.Person.MSPackageInfo = New List(Of IAccount.IMember.IMemberServicePackageInfo)
                    ' The kept packages are copied one at a time into the new list assigned just
                    ' above, so any holder of the old list reference still sees the unfiltered
                    ' packages.
                    For Each package As DraviVio.CommonEntities.Library.IAccount.IMember.IMemberServicePackageInfo In newMSPackagesList
                        Me.account.Person.MSPackageInfo.Add(package)
                    Next

                End If ' account.User.MSPackageInfo IsNot Nothing
            End If ' account.User IsNot Nothing
        End If

    End Sub ' end of RemoveNonDisplayablePackagesFromAccountObj()
#End Region

End Class
#End Region
