Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlClient
Imports System.Web
Imports DraviVio.CommonEntities.Library
Imports DraviVio.CommonEntities.Library.BLAccount
Imports DraviVio.CommonEntities.Library.EntityEBSServices

Partial Public Class BLAccountManager
    Inherits DraviVio.CommonEntities.Library.AccountClient


#Region "Private Methods/Functions"


#Region "SignIn Methods"


    ''' <summary>
    ''' Function uses provided login credentials to pull back the customer's account, profile and billing information from the member services.
    ''' Includes third party content admins as well as customer level access.
    ''' </summary>
    ''' <param name="trackingid"></param>
    ''' <param name="userName"></param>
    ''' <param name="password"></param>
    ''' <param name="zipCode"></param>
    ''' <param name="AffiliateID">Int32 representing the specific memorial tributes site the user is coming from (0 if this is not a memorial tributes site)</param>
    ''' <param name="validateZipCode">True/False - compare the provided zip code with the service address zip code</param>
    ''' <param name="IsContentAuthor">True/False</param>
    ''' <returns></returns>
    ''' <remarks>This function makes a call to the member services to authenticate the user and get the sign in data.  
    ''' If the authentication succeeds, the CSG customer ID, security question, contact information, packages and bills are populated on the account object.</remarks>
    Private Function SignIn_MyAccount_Sequence(ByVal trackingid As String, ByVal userName As String, ByVal password As String, ByVal zipCode As String, _
        ByVal AffiliateID As Int32, Optional ByVal validateZipCode As Boolean = False, Optional ByVal IsContentAuthor As Boolean = False) As Boolean

        If Not IsContentAuthor Then

            Try


                Me.PopulateLocalVariables(trackingid)

                Dim ExistingLOBs As New List(Of DraviVio.CommonEntities.Library.Enumerations.Category)
                If Not account Is Nothing Then
                    If Not account.ExistingService Is Nothing Then
                        ExistingLOBs = account.ExistingService
                    End If
                End If
                ' From here on, even a failed sign-in leaves a fresh account without the
                ' earlier profile or bills.
                account = New DraviVio.CommonEntities.Library.BLAccount
                '''Added for the new color and logo for the memorial tributes site
                If Not account Is Nothing Then
                    Select Case AffiliateID
                        Case 0
                            ' An AffiliateID of 0 is replaced by this fixed ID. Any other
                            ' value is stored as given.
                            account.AffliateID = CommonEntities.Library.Common.m_RENNOTOR_AFFLIATE_ID
                        Case Else
                            account.AffliateID = AffiliateID
                    End Select
                End If
                ''Use the username and password to call the member services for the sign in data
                Dim GetSignInDataRequest As New DraviVio.CommonEntities.Library.EntityMemberServices.GetSignInDataRequest()
                Dim GetSignInDataResponse As New DraviVio.CommonEntities.Library.EntityMemberServices.GetSignInDataResponse()
                GetSignInDataRequest.csrLogin = CSRLOGIN
                GetSignInDataRequest.csrPassword = CSRPASSWORD
                GetSignInDataRequest.Login = userName
                GetSignInDataRequest.Password = password
                ' Activator.GetObject only builds a remoting proxy from the URL held in
                ' Application state. The remote server is first contacted by the GetSignInData
                ' call.
                Dim memberServices As DraviVio.CommonEntities.Library.IMemberServicesProvider = Activator.GetObject(GetType(DraviVio.CommonEntities.Library.IMemberServicesProvider), HttpContext.Current.Application("RemoteURL_MemberServicesProvider"))
                GetSignInDataResponse = memberServices.GetSignInData(GetSignInDataRequest)
                '''The authentication is done in Membership Service and the rest of the flow uses its results
                Dim MSAuthenticateMsresults As New DraviVio.CommonEntities.Library.EntityMemberServices.AuthenticateMsExResponse()
                MSAuthenticateMsresults = GetSignInDataResponse.MSAuthenticateMsExResponse
                If MSAuthenticateMsresults.Exception = False Then
                    ''New logic
                    ''Need to validate account number==null.  If not null, move on to next set of code.  Else break from the code
                    Dim NewExistingLOBs As New List(Of DraviVio.CommonEntities.Library.Enumerations.Category)()
                    If Not account Is Nothing Then
                        account.ExistingService = ExistingLOBs
                    End If
                    If MSAuthenticateMsresults.accountNumber Is Nothing Then
                        BLCommon.LogException(New Exception("Invalid account Number"), DraviVio.CommonEntities.Library.Enumerations.ExceptionSeverity.High)
                        Return False
                    Else
                        account.OSSProvidedAccountNumber = MSAuthenticateMsresults.accountNumber
                    End If
                    '''Before any other service is called we set the user status to VerifiedEntitled  and we assume user has succeeded all the checks.
                    account.UserStatus = DraviVio.CommonEntities.Library.Enumerations.UserStatus.VerifiedEntitled
                    account.LoginID = userName
                    If Not GetSignInDataResponse.EAICustomerStatementsResponse Is Nothing Then
                        ''If the CSGCustomerResponse is not null and the csgcustomerID is populated then take the memberservices flow 
                        If Not (GetSignInDataResponse.EAICustomerStatementsResponse.CustomerId Is Nothing) Then
                            ' The customer ID is trimmed. It stays unset when the statements
                            ' response or its CustomerId is missing.
                            account.CSGcustomerID = GetSignInDataResponse.EAICustomerStatementsResponse.CustomerId.Trim
                        End If
                    End If
                    '' We want to get a list of security questions available 
                    If Not System.Web.HttpContext.Current.Application("MYACCOUNT_GENERALQUESTIONLIST") Is Nothing Then
                        Dim questionList = CType(System.Web.HttpContext.Current.Application("MYACCOUNT_GENERALQUESTIONLIST"), List(Of String))
                        account.SecurityQuestionList = questionList
                    End If
                    '''We get the user's SecurityQuestion and answer from MS authenticate service
                    If Not GetSignInDataResponse.MSAuthenticateMsExResponse Is Nothing Then
                        If Not (GetSignInDataResponse.MSAuthenticateMsExResponse.secretCode Is Nothing) Then
                            account.SecurityQuestion = GetSignInDataResponse.MSAuthenticateMsExResponse.secretCode
                        End If
                        If Not GetSignInDataResponse.MSAuthenticateMsExResponse.secretHint Is Nothing Then
                            account.SecurityAnswer = GetSignInDataResponse.MSAuthenticateMsExResponse.secretHint
                        End If
                    End If
                    '' We also need to get contact/bill information from the mem serv in order to get a contact email
                    If Not GetSignInDataResponse.MSAuthenticateMsExResponse Is Nothing Then
                        account.Person = New DraviVio.CommonEntities.Library.BLAccount.BLMember()

                        account.Person.ContactEmailAddress = GetSignInDataResponse.MSAuthenticateMsExResponse.contactEmail
                        account.Person.FirstName = GetSignInDataResponse.MSAuthenticateMsExResponse.firstName
                        account.Person.LastName = GetSignInDataResponse.MSAuthenticateMsExResponse.lastName
                        account.AccountType = GetSignInDataResponse.MSAuthenticateMsExResponse.accountType
                        '' Need to set the bill address
                        Dim serviceAddress As New BLAddress
                        serviceAddress.City = GetSignInDataResponse.MSAuthenticateMsExResponse.city
                        serviceAddress.State = GetSignInDataResponse.MSAuthenticateMsExResponse.StateInitials
                        serviceAddress.Street1 = GetSignInDataResponse.MSAuthenticateMsExResponse.address1
                        serviceAddress.Street2 = GetSignInDataResponse.MSAuthenticateMsExResponse.address2
                        'Add zipcode
                        serviceAddress.Zip = GetSignInDataResponse.MSAuthenticateMsExResponse.zipCode

                        'Only compare if property is true
                        If validateZipCode = True Then

                            ' The zip check only runs when validateZipCode is True. A missing
                            ' service zip gets its own message, and the "1 -" and "2 -"
                            ' prefixes tell a mismatch apart from no zip entered. None of
                            ' these failures add to the failed-attempt counters.
                            If GetSignInDataResponse.MSAuthenticateMsExResponse.zipCode IsNot Nothing Then

                                If zipCode IsNot Nothing Then

                                    ' The entered zip only has to contain the trimmed service
                                    ' zip. For example, "12345-6789" passes against "12345".
                                    If zipCode.Contains(GetSignInDataResponse.MSAuthenticateMsExResponse.zipCode.Trim) Then

                                    Else
                                        _LastCCOMDisplayFriendlyExceptionMessage = "1 - The Service Address Zip Code provided does not match our records."
                                        SetSession("AccountManager", ValuesForSetSession)
                                        Return False
                                    End If

                                Else
                                    _LastCCOMDisplayFriendlyExceptionMessage = "2 - The Service Address Zip Code provided does not match our records."
                                    SetSession("AccountManager", ValuesForSetSession)
                                    Return False
                                End If

                            Else
                                _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to validate your Service Address Zip Code at this time."
                                SetSession("AccountManager", ValuesForSetSession)
                                Return False
                            End If

                        End If

                        ' The address and phone are set only after the zip check passes. A zip
                        ' failure returns before they are set.
                        account.Address = serviceAddress
                        account.Phone = GetSignInDataResponse.MSAuthenticateMsExResponse.phoneNumber
                    End If
                    If Not GetSignInDataResponse.MSAuthenticateMsExResponse Is Nothing Then
                        If Not GetSignInDataResponse.MSAuthenticateMsExResponse.packageArray Is Nothing Then
                            If GetSignInDataResponse.MSAuthenticateMsExResponse.packageArray.Length > 0 Then
                                For idx As Int32 = 0 To GetSignInDataResponse.MSAuthenticateMsExResponse.packageArray.GetUpperBound(0)
                                    If Not GetSignInDataResponse.MSAuthenticateMsExResponse.packageArray Is Nothing Then
                                        If GetSignInDataResponse.MSAuthenticateMsExResponse.packageArray.Length > 0 Then
                                            If Not GetSignInDataResponse.MSAuthenticateMsExResponse.packageArray(idx) Is Nothing Then
                                                If Not account.ExistingService Is Nothing Then
                                                    If Not (GetSignInDataResponse.MSAuthenticateMsExResponse.packageArray(idx).type Is Nothing) Then
                                                        Dim lowerCaseType As String
                                                        Dim moxiPackageName As Boolean = False
                                                        Dim voicePackageType As Boolean = False
                                                        Dim description As String = GetSignInDataResponse.MSAuthenticateMsExResponse.packageArray(idx).description

                                                        If description Is Nothing Then description = ""

                                                        moxiPackageName = True '(only checking if the description has some array of strings found in the moxi names).
                                                        'True - We don't need to change existing LOB for a client who only has moxi
                                                        If moxiPackageName = description.ToLower.Contains("moxi") Then
                                                            Continue For
                                                        End If

                                                        voicePackageType = True 'only checking if the description has some array of strings found in the voice names
                                                        ' Same pattern: descriptions containing "voice" (any
                                                        ' case) are skipped.
                                                        If voicePackageType = description.ToLower.Contains("voice") Then
                                                            Continue For
                                                        End If


                                                        'we need to account for users with Moxi Voice LOB.  They don't come back so neatly in 3 pieces like the others do

                                                        lowerCaseType = GetSignInDataResponse.MSAuthenticateMsExResponse.packageArray(idx).type.ToLower
                                                        ' Only type "hsd" adds a line of business
                                                        ' (Internet), and only once, so repeat packages
                                                        ' cause no duplicate. Every other type leaves
                                                        ' ExistingLOB unchanged.
                                                        Select Case lowerCaseType
                                                            Case "hsd"
                                                                If Not (account.ExistingService.Contains(DraviVio.CommonEntities.Library.Enumerations.Category.Internet) = True) Then
                                                                    account.ExistingService.Add(DraviVio.CommonEntities.Library.Enumerations.Category.Internet)
                                                                End If
                                                            Case Else
                                                                lowerCaseType = lowerCaseType 'do nothing
                                                        End Select
                                                        'end moxi voice check.
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    End If
                    '''''''''''''''''''''''''''''''''''''''''''
                    If Not GetSignInDataResponse Is Nothing Then
                        If Not GetSignInDataResponse.MSAuthenticateMsExResponse Is Nothing Then
                            If Not GetSignInDataResponse.MSAuthenticateMsExResponse.packageArray Is Nothing Then
                                If GetSignInDataResponse.MSAuthenticateMsExResponse.packageArray.Length > 0 Then
                                    ' Unlike the loop above, this records every package,
                                    ' including moxi and voice ones.
                                    For idx As Int32 = 0 To GetSignInDataResponse.MSAuthenticateMsExResponse.packageArray.GetUpperBound(0)
                                        Dim lPack As New DraviVio.CommonEntities.Library.BLAccount.BLMember.BLMSPackageInfo
                                        If Not (GetSignInDataResponse.MSAuthenticateMsExResponse.packageArray(idx).description Is Nothing) Then
                                            lPack.descriptionField = GetSignInDataResponse.MSAuthenticateMsExResponse.packageArray(idx).description
                                        End If
                                        If GetSignInDataResponse.MSAuthenticateMsExResponse.packageArray(idx).emailsAllowed > 0 Then
                                            lPack.MaxEmailsAllowed = GetSignInDataResponse.MSAuthenticateMsExResponse.packageArray(idx).emailsAllowed
                                        End If
                                        ' pendingStatus True maps to "ACTIVE". Counts of 0 or
                                        ' less below leave the package's default maximums
                                        ' unchanged.
                                        If GetSignInDataResponse.MSAuthenticateMsExResponse.packageArray(idx).pendingStatus = True Then
                                            lPack.statusField = "ACTIVE"
                                        Else
                                            lPack.statusField = "INACTIVE"
                                        End If
                                        If Not (GetSignInDataResponse.MSAuthenticateMsExResponse.packageArray(idx).provisioningId Is Nothing) Then
                                            lPack.provisioningIdField = GetSignInDataResponse.MSAuthenticateMsExResponse.packageArray(idx).provisioningId
                                        End If
                                        If GetSignInDataResponse.MSAuthenticateMsExResponse.packageArray(idx).securityKeysAllowed > 0 Then
                                            lPack.MaxSecurityKeysAllowed = GetSignInDataResponse.MSAuthenticateMsExResponse.packageArray(idx).securityKeysAllowed
                                        End If
                                        If Not (GetSignInDataResponse.MSAuthenticateMsExResponse.packageArray(idx).type Is Nothing) Then
                                            lPack.typeField = GetSignInDataResponse.MSAuthenticateMsExResponse.packageArray(idx).type
                                        End If
                                        If account Is Nothing Then
                                            account = New DraviVio.CommonEntities.Library.BLAccount
                                        End If
                                        If account.Person Is Nothing Then
                                            account.Person = New DraviVio.CommonEntities.Library.BLAccount.BLMember
                                        End If
                                        If account.Person.MSPackageInfo Is Nothing Then
                                            account.Person.MSPackageInfo = New List(Of DraviVio.CommonEntities.Library.IAccount.IMember.IMemberServicePackageInfo)
                                        End If
                                        account.Person.MSPackageInfo.Add(lPack)

                                    Next
                                End If
                            End If
                        End If
                    End If
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''Re-wrote the code to include the billing information to give to the EBS services that are now handling our billing

                    ''we need to get the specific account number into a string list when creating the account (may have billing set differently due to conditional bill statement release function)
                    Dim billAccountList As New List(Of String)
                    Dim existingAccountList As New List(Of String)

                    If Not (MSAuthenticateMsresults.billingType Is Nothing) Then
                        If (MSAuthenticateMsresults.billingType.ToUpper.Trim = "ICOMS") Then
                            'for API business, we need to add 003 on the end of the 16 digit acct number for all ICOMS users
                            If MSAuthenticateMsresults.accountNumber.Trim.Length = 16 Then
                                billAccountList.Add(String.Concat(MSAuthenticateMsresults.accountNumber.Substring(0, 16), "003"))
                            Else
                                billAccountList.Add(MSAuthenticateMsresults.accountNumber) 'this should never need to occur, but might as well have a fallback if CSG returns an ICOMS acct

                            End If
                        Else
                            billAccountList.Add(MSAuthenticateMsresults.accountNumber)
                        End If
                    Else
                        billAccountList.Add(MSAuthenticateMsresults.accountNumber)
                    End If
                    '''''''''''''''''''''''''''''''
                    ''now, we need to generate the complete list of all existing billable account numbers
                    If Not account.Bill Is Nothing Then
                        For Each b As DraviVio.CommonEntities.Library.BLAccount.BillSummary In account.Bill
                            existingAccountList.Add(b.AccountNumber)
                        Next
                    End If
                    account.Bill = New List(Of DraviVio.CommonEntities.Library.IAccount.IBill)
                    For Each i As String In billAccountList
                        Dim accountType = Strings.Left(i, 3)
                        Select Case accountType
                            Case "100", "200", "300", "400", "500", "700", "800"

                                'all cases do the same code, so lets just drop back into that block
                                account.BillingVendorType = DraviVio.CommonEntities.Library.Enumerations.BillingVendorType.ICOM
                                Dim EPP As New BillSummary(i)
                                account.Bill.Add(EPP)
                            Case Else
                                account.BillingVendorType = DraviVio.CommonEntities.Library.Enumerations.BillingVendorType.CSG
                                Dim EPP As New BillSummary(i)
                                account.Bill.Add(EPP)

                        End Select
                    Next
                    '''''''''''''''''''''''''''''''''''''''''''''''''''''
                    '' Set the account's site once the account number has been retrieved
                    If Not MSAuthenticateMsresults Is Nothing Then
                        If Not MSAuthenticateMsresults.accountNumber Is Nothing Then
                            If Not account Is Nothing Then
                                account.Site = Strings.Left(MSAuthenticateMsresults.accountNumber, 3)
                            End If
                        End If
                    End If

                    Dim statementbills As New List(Of DraviVio.CommonEntities.Library.IAccount.IBill)
                    Select Case account.BillingVendorType
                        Case Enumerations.BillingVendorType.CSG

                            If Not GetSignInDataResponse Is Nothing Then

                                If Not GetSignInDataResponse.EAICustomerStatementsResponse Is Nothing Then

                                    If GetSignInDataResponse.EAICustomerStatementsResponse.Exception = False Then

                                        'get ALL Statement and add to the bill collection
                                        If Not GetSignInDataResponse.EAICustomerStatementsResponse.AccountStatementAllInfo Is Nothing Then

                                            For Each sdata In GetSignInDataResponse.EAICustomerStatementsResponse.AccountStatementAllInfo
                                                ' EBPP is overwritten on each pass, so the last
                                                ' account in the list wins.
                                                account.EBPP = sdata.EBPP
                                                Dim bsn As BillSummary = New BillSummary(sdata.AccountId)

                                                If Not sdata.Statements Is Nothing Then

                                                    ' Only the first statement of each account is
                                                    ' copied, because of the Exit For.
                                                    For Each ex In sdata.Statements
                                                        bsn.CalculatedBalance_CSG_ONLY = ex.CalculatedBalance
                                                        bsn.CalculatedBalanceStatus_CSG_ONLY = ex.CalculatedBalanceStatus
                                                        bsn.CurrentStatementDate_CSG_ONLY = ex.CurrentStatementDate
                                                        bsn.StatementBalance_CSG_ONLY = ex.StatementBalance
                                                        bsn.PaymentDueDate_CSG_ONLY = ex.PaymentDueDate
                                                        bsn.DueDateDescription = ex.DueDateDescription
                                                        Exit For
                                                    Next
                                                End If
                                                bsn.DisplayBillSummary = True

                                                statementbills.Add(bsn)

                                                account.Bill = statementbills
                                            Next
                                        End If

                                    Else

                                        If Not GetSignInDataResponse.EAICustomerStatementsResponse.ExceptionMessage Is Nothing Then

                                            If GetSignInDataResponse.EAICustomerStatementsResponse.ExceptionMessage.ToUpper.Contains("ODSDT2002") Then
                                                ' this is the exception code coming back from CSG which means they returned an ICOMS acct number with no stmts
                                                ' This happens when the ICOMS account's terms have not yet been accepted in the ICOMS phase 2 system

                                                Dim reqGetData As New GetDataRequest
                                                Dim resGetData As New GetDataResponseCSGToICOMSConversion
                                                reqGetData.AccountNumberCSG = MSAuthenticateMsresults.accountNumber   'MSAuthenticateMsresults.AccountNumber should still be a CSG account number, as we wouldn't move them over until after the first successful bill paid
                                                Dim icomsService As DraviVio.CommonEntities.Library.IEBSServicesProvider = Activator.GetObject(GetType(DraviVio.CommonEntities.Library.IEBSServicesProvider), HttpContext.Current.Application("RemoteURL_EBSServicesProvider"))
                                                resGetData = icomsService.FindICOMSAccountNumberFromCSGAccountNumber(reqGetData)
                                                If Not resGetData Is Nothing Then
                                                    If Not resGetData.Exception Then
                                                        'this returns a 16 digit account number which needs to get chopped up so it will fit into the existing ICOMS service call

                                                        Dim responseICOMS As New GetAccountStatementsAllResponseICOMS
                                                        Dim headerInfo As New IcomsHeaderInfo()

                                                        If Not resGetData Is Nothing Then
                                                            If Not resGetData.PreConversionICOMSAccountNumber Is Nothing Then
                                                                Dim siteAccountNum As String = Strings.Left(resGetData.PreConversionICOMSAccountNumber, 3)
                                                                If siteAccountNum = "100" Then
                                                                    headerInfo.SiteId = 0
                                                                ElseIf siteAccountNum = "200" Then
                                                                    headerInfo.SiteId = 1
                                                                ElseIf siteAccountNum = "300" Then
                                                                    headerInfo.SiteId = 2
                                                                ElseIf siteAccountNum = "400" Then
                                                                    headerInfo.SiteId = 3
                                                                ElseIf siteAccountNum = "500" Then
                                                                    headerInfo.SiteId = 4
                                                                ElseIf siteAccountNum = "600" Then
                                                                    headerInfo.SiteId = 5
                                                                End If


                                                                'now strip out the desired elements to call the ICOMS service again

                                                                Dim sOut As String = resGetData.PreConversionICOMSAccountNumber.Substring(3, 9)

                                                                Dim ReqStmt As New GetAccountStatementsAllRequestICOMS(headerInfo, sOut)

                                                                responseICOMS = icomsService.GetAccountsFromICOMS(ReqStmt)

                                                            End If
                                                        End If


                                                        If Not responseICOMS.Exception AndAlso Not resGetData.PreConversionICOMSAccountNumber Is Nothing Then

                                                            getICOMSBillStatements(resGetData.PreConversionICOMSAccountNumber, responseICOMS)

                                                            account.BillingVendorType = Enumerations.BillingVendorType.ICOM
                                                        Else
                                                            account.Bill(0).DisplayBillSummary = False
                                                        End If
                                                    Else
                                                        account.Bill(0).DisplayBillSummary = False
                                                    End If
                                                Else
                                                    account.Bill(0).DisplayBillSummary = False

                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If

                        Case Enumerations.BillingVendorType.ICOM

                            If Not GetSignInDataResponse Is Nothing Then

                                If Not GetSignInDataResponse.EBSGetAccountStatementsAllResponseICOMS Is Nothing Then

                                    If Not GetSignInDataResponse.EBSGetAccountStatementsAllResponseICOMS.AccountStatementAllInfo Is Nothing Then

                                        If Not GetSignInDataResponse.EBSGetAccountStatementsAllResponseICOMS.AccountStatementAllInfo.Statement Is Nothing Then

                                            Dim hasBill As Boolean = False
                                            For Each stmntData In GetSignInDataResponse.EBSGetAccountStatementsAllResponseICOMS.AccountStatementAllInfo.Statement
                                                If Not stmntData Is Nothing Then
                                                    If Not stmntData.MOP Is Nothing Then
                                                        Dim checkBillStatus As StatementStatus = stmntData.MOP.StatementStatus
                                                        If checkBillStatus = StatementStatus.Paid Then
                                                            Continue For 'if statement is paid, don't add it to our statement records
                                                        End If
                                                        ' Built with the master number first. The branches
                                                        ' below may replace AccountNumber with the
                                                        ' per-statement bill ID.
                                                        Dim bsn As BillSummary = New BillSummary(MSAuthenticateMsresults.accountNumber)

                                                        'Value set in the application cache variable(USE_16_DIGIT_ACCOUNTNUMBER_POST_ISP_RELEASE) from the web.config file of the website, determines
                                                        'if the code flow would show a 16 digit account or a 13 digit account number phase 2 user
                                                        'Once the pass through ISP release goes live(April 13th,2011) USE_16_DIGIT_ACCOUNTNUMBER_POST_ISP_RELEASE is set to 'True'
                                                        'before this release this value is set to 'False'
                                                        If Not System.Web.HttpContext.Current.Application("USE_16_DIGIT_ACCOUNTNUMBER_POST_ISP_RELEASE") Is Nothing Then


                                                            ' The flag is on when the trimmed, upper-cased value
                                                            ' contains "T". For example "True" and "TRUE" turn
                                                            ' it on and "False" does not. If the setting is
                                                            ' missing, the 13 digit style in the outer Else is
                                                            ' used.
                                                            If System.Web.HttpContext.Current.Application("USE_16_DIGIT_ACCOUNTNUMBER_POST_ISP_RELEASE").ToString().Trim().ToUpper().Contains("T") Then

                                                                '16-digits account number logic begins here, we append 00 + stmntCode to it to get the
                                                                'last two digits of the account number and the code flows from then, till the time the the
                                                                'statements are displayed
                                                                '16 digits format - 3 digit site code + 9 digit customer code + 2 digit bill code + 2 digit customer type code
                                                                If Not MSAuthenticateMsresults.accountNumber Is Nothing Then

                                                                    Select Case MSAuthenticateMsresults.accountNumber.Length - 16

                                                                        Case 0

                                                                            'this is a 16 digit account
                                                                            bsn.AccountNumber = String.Concat(MSAuthenticateMsresults.accountNumber, "00", CInt(stmntData.StatementCode))


                                                                        Case 3

                                                                            'this is a 19 digit account number, keep the first 16 digits + "00" + stmntcode

                                                                            bsn.AccountNumber = String.Concat(MSAuthenticateMsresults.accountNumber.Substring(0, 16), "00", CInt(stmntData.StatementCode))


                                                                        Case Else

                                                                            ' Any other length keeps the master number
                                                                            ' unchanged, with no statement code appended.
                                                                            bsn.AccountNumber = MSAuthenticateMsresults.accountNumber

                                                                    End Select

                                                                End If

                                                            Else

                                                                ' create Bill summary object and detail
                                                                'This bsn.accountNumber is the ACTUAL "Bill ID"  While account.OSSProviderAccountNumber is the master account number
                                                                bsn.AccountNumber = String.Concat(MSAuthenticateMsresults.accountNumber, CInt(stmntData.StatementCode))

                                                            End If

                                                        Else

                                                            ' create Bill summary object and detail
                                                            'This bsn.accountNumber is the ACTUAL "Bill ID"
                                                            bsn.AccountNumber = String.Concat(MSAuthenticateMsresults.accountNumber, CInt(stmntData.StatementCode))

                                                        End If

                                                        bsn.BillAmount = CDec(stmntData.BalanceLastStatement)
                                                        bsn.BillDescription = stmntData.StatementDescription
                                                        bsn.BillDueUponReceipt = False

                                                        If Not (stmntData.TotalStatementAmount Is Nothing) Then
                                                            bsn.TotalStatementAmount_ICOMS_ONLY = CDec(stmntData.TotalStatementAmount)
                                                        End If

                                                        If Not (stmntData.LastStatementDate Is Nothing) Then
                                                            If stmntData.LastStatementDate.Trim.Length > 7 Then
                                                                ' The first eight characters are parsed as yyyyMMdd
                                                                ' with the invariant culture. Only the length is
                                                                ' checked, not the digits.
                                                                bsn.LastStatementDate_ICOMS_ONLY = DateTime.ParseExact(stmntData.LastStatementDate.Substring(0, 8), "yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture)
                                                            End If

                                                        End If

                                                        If Not (stmntData.StatementDueDate Is Nothing) Then
                                                            ' The due date must be exactly 8 characters after
                                                            ' trimming. The "9999999" test compares the
                                                            ' untrimmed value.
                                                            If Len(stmntData.StatementDueDate.Trim) = 8 Then
                                                                bsn.StatementDueDate_ICOMS_ONLY = DateTime.ParseExact(stmntData.StatementDueDate.Trim, "yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture)
                                                            ElseIf stmntData.StatementDueDate = "9999999" Then 'value CSG/ICOMS returns if there is no past due date for this bill 
                                                                bsn.BillDueUponReceipt = True
                                                            Else
                                                                'Invalid value for bill Due Date
                                                            End If
                                                        End If

                                                        hasBill = True

                                                        'Bill summary set to true to display in Profile page
                                                        bsn.DisplayBillSummary = True
                                                        statementbills.Add(bsn)
                                                    End If
                                                End If
                                            Next

                                            If hasBill Then
                                                'if we have ANY bills showing up in the statement list, set the Account bill to this and show the account bill history
                                                account.Bill = statementbills
                                            End If

                                        End If
                                    End If
                                End If

                            End If
                    End Select

                    ' Runs after MSPackageInfo is filled and before the session is saved, so
                    ' the saved state reflects the filtered packages.
                    Me.RemoveNonDisplayablePackagesFromAccountObj()

                    Me.SetSession("AccountManager", ValuesForSetSession)
                    'Sign in check succeeded.  Anything that locks out using the max failed password attempts configuration setting should be reset here
                    HttpContext.Current.Session("MYACCOUNT_LOGIN_FAILED_TotalAttemptCount") = Nothing
                    Return True
                Else

                    ' The expiry time is set only on the first failure, or when either value
                    ' is missing, as ticks of now plus the configured wait minutes. Later
                    ' failures only raise the count, kept as a string.
                    If HttpContext.Current.Session("MYACCOUNT_LOGIN_FAILED_ExpireDateTime") Is Nothing Or HttpContext.Current.Session("MYACCOUNT_LOGIN_FAILED_TotalAttemptCount") Is Nothing Then
                        HttpContext.Current.Session("MYACCOUNT_LOGIN_FAILED_ExpireDateTime") = Now.AddMinutes(CInt(HttpContext.Current.Application("MYACCOUNT_LOGIN_FAILED_LOCKOUT_WAIT_MINUTES"))).Ticks.ToString
                        HttpContext.Current.Session("MYACCOUNT_LOGIN_FAILED_TotalAttemptCount") = "1"
                    Else
                        HttpContext.Current.Session("MYACCOUNT_LOGIN_FAILED_TotalAttemptCount") = (CInt(HttpContext.Current.Session("MYACCOUNT_LOGIN_FAILED_TotalAttemptCount")) + 1).ToString
                    End If

                    'Log InvalidSignIn attempts
                    Dim displayPopup As Boolean = True

                    ' displayPopup is always True, so the service's friendly message is shown
                    ' whenever it is not Nothing. Otherwise the generic text is used.
                    If (displayPopup = (Not (MSAuthenticateMsresults.DraviVio_Friendly_Messages Is Nothing))) Then

                        Me._LastCCOMDisplayFriendlyExceptionMessage = MSAuthenticateMsresults.DraviVio_Friendly_Messages

                    Else

                        Me._LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to take your request at this time."

                    End If

                    Me.SetSession("AccountManager", ValuesForSetSession)
                    'UNLESS YOU TEST ISP SERVICE UNAVAILABILITY YOU SHOULD NOT BE CALLING THIS....
                    Common.LogException(New Exception("Account Manager -Sign In failed as:" & MSAuthenticateMsresults.ExceptionMessage), DraviVio.CommonEntities.Library.Enumerations.ExceptionSeverity.Low)
                    Return False
                End If

            Catch ex As Exception
                Common.LogException(ex, DraviVio.CommonEntities.Library.Enumerations.ExceptionSeverity.High)
                ' Errors in the customer path are logged as High and rethrown to the caller.
                ' The content-author path returns False instead.
                Throw ex
            Finally

            End Try

        Else
            Try
                ' This branch keeps the current account object instead of creating a new one.
                ' It skips the zip check and the failed-attempt counting.
                Me.PopulateLocalVariables(trackingid)
                Dim memberServices As DraviVio.CommonEntities.Library.IContentProvider = Activator.GetObject(GetType(DraviVio.CommonEntities.Library.IContentProvider), HttpContext.Current.Application("RemoteURL_ContentProvider"))
                If (memberServices.SignIn(userName, password)) Then
                    ''third party vendor users who need access to content management.
                    account.UserType = DraviVio.CommonEntities.Library.Enumerations.UserType.ThirdPartyVendor
                    account.LoginID = userName
                    Return True

                Else

                    Common.LogException(New Exception("Account Manager -Content Admin sign-in failed for:" & userName), DraviVio.CommonEntities.Library.Enumerations.ExceptionSeverity.Low)

                    ' When an exception is caught below, the function ends with no Return, so
                    ' Visual Basic returns the Boolean default, False.
                    Return False
                End If
            Catch ex As Exception

                'UNLESS YOU TEST ISP SERVICE UNAVAILABILITY YOU SHOULD NOT BE CALLING THIS....
                Common.LogException(ex, DraviVio.CommonEntities.Library.Enumerations.ExceptionSeverity.Low)

                ''Does not need to rethrow the error as we are returning the false back to page defers from this first time login condition verification.
            End Try
        End If


    End Function

#End Region


#End Region


End Class
