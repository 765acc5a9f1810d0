' Verifies an account number and security code against one of two billing back ends, and converts
' ICOMS statement responses into bill summaries for the shared account object. GetCPNIVerification
' checks the number's format and uses its length and first digit to set account.BillingVendorType.
' It then sends a verification request through a remote provider whose URL is read from
' application state. When the registration setting is on, it also fetches account details to fill
' in the zip code and phone. Both methods write to the inherited account field.
' GetCPNIVerification also reports failures through _LastCCOMDisplayFriendlyExceptionMessage and
' saves the manager to session in its Finally block on every exit.
Imports System.Xml.Serialization
Imports DraviVio.CommonEntities.Library

Partial Public Class BLAccountManager
    Inherits DraviVio.CommonEntities.Library.AccountClient

#Region "Account Member"

#End Region

#Region "Private Members"

    ''' <summary>
    ''' Builds one BillSummary per usable statement and returns the list, which is empty when the
    ''' response or any nested part is missing. As a side effect it replaces Me.account.Bill with
    ''' that same list instance, but only if at least one bill was added. Me.account must therefore
    ''' already exist whenever a statement qualifies. The caller and account.Bill share one List
    ''' reference, so changes to the returned list show up on the account too.
    ''' </summary>
    Private Function getICOMSBillStatements(ByVal accountNumber As String, ByVal statementCollection As EntityEBSServices.GetAccountStatementsAllResponseICOMS) As System.Collections.Generic.List(Of CommonEntities.Library.IAccount.IBill)

        Dim billList As New System.Collections.Generic.List(Of CommonEntities.Library.IAccount.IBill)

        ' If any link in this chain is Nothing, the loop is skipped, an empty list is returned,
        ' and account.Bill keeps its previous value.
        If Not statementCollection Is Nothing AndAlso Not statementCollection.AccountStatementAllInfo Is Nothing AndAlso Not statementCollection.AccountStatementAllInfo.Statement Is Nothing Then


            ' Tracks whether any statement survived the filters, so a response whose statements
            ' are all Nothing, lack MOP or are unknown does not wipe out an existing account.Bill.
            Dim billAdded As Boolean = False

            For Each statement As EntityEBSServices.StatementAll In statementCollection.AccountStatementAllInfo.Statement

                If Not statement Is Nothing Then

                    ' Statements without an MOP block are skipped entirely, as are those whose MOP
                    ' status is unknown.
                    If Not statement.MOP Is Nothing Then

                        ' do not add if MOP is "unknown"
                        If statement.MOP.StatementStatus = CommonEntities.Library.EntityEBSServices.StatementStatus.unknown Then
                            Continue For
                        End If

                        ' The constructor receives the raw account number. AccountNumber is
                        ' overwritten below in every case except when the 16-digit setting is on
                        ' and accountNumber is Nothing.
                        Dim newBillSummary As New BLAccount.BillSummary(accountNumber)

                        ' The setting counts as on when its trimmed, upper-cased text contains a
                        ' "T" anywhere. For example, "true" becomes "TRUE" and qualifies, while a
                        ' missing entry or "F" does not.
                        If Not System.Web.HttpContext.Current.Application("USE_16_DIGIT_ACCOUNTNUMBER_POST_ISP_RELEASE") Is Nothing AndAlso System.Web.HttpContext.Current.Application("USE_16_DIGIT_ACCOUNTNUMBER_POST_ISP_RELEASE").ToString.Trim.ToUpper.Contains("T") Then

                            If Not accountNumber Is Nothing Then
                                ' Example with StatementCode "01": the 16-digit "1234567890123456"
                                ' becomes "12345678901234560001". A 19-digit number keeps only its
                                ' first 16 digits before "00" and the code are appended. Any other
                                ' length is stored unchanged, with no statement code.
                                Select Case accountNumber.Length
                                    Case 16 ' Unchanged, old style
                                        newBillSummary.AccountNumber = accountNumber & "00" & statement.StatementCode
                                    Case 19
                                        newBillSummary.AccountNumber = accountNumber.Substring(0, 16) & "00" & statement.StatementCode
                                    Case Else
                                        newBillSummary.AccountNumber = accountNumber
                                End Select
                            End If


                        Else

                            ' With the setting off, the statement code is appended directly with
                            ' no padding, so "1234567890123456" plus "01" gives
                            ' "123456789012345601".
                            newBillSummary.AccountNumber = accountNumber & statement.StatementCode
                        End If
                        ' The bill amount is the balance from the last statement. The total
                        ' statement amount is kept separately, and only when it is present.
                        newBillSummary.BillAmount = statement.BalanceLastStatement
                        newBillSummary.BillDescription = statement.StatementDescription
                        newBillSummary.BillDueUponReceipt = False

                        ' Setting additional ICOMS statement properties...
                        If Not statement.TotalStatementAmount Is Nothing Then
                            newBillSummary.TotalStatementAmount_ICOMS_ONLY = statement.TotalStatementAmount
                        End If
                        If Not statement.LastStatementDate Is Nothing Then
                            If statement.LastStatementDate.Trim.Length > 7 Then
                                ' The first eight characters are parsed as yyyyMMdd with the
                                ' invariant culture. Only the trimmed length is checked; the
                                ' characters come from the untrimmed value.
                                newBillSummary.LastStatementDate_ICOMS_ONLY = DateTime.ParseExact(statement.LastStatementDate.Substring(0, 8), "yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture)
                            End If
                        End If
                        ' A due date with exactly eight trimmed characters is parsed as yyyyMMdd;
                        ' an invalid date makes ParseExact throw, and this method has no handler.
                        ' The seven-nines value is compared untrimmed and marks the bill due upon
                        ' receipt. Any other value leaves StatementDueDate_ICOMS_ONLY unset and
                        ' BillDueUponReceipt False.
                        If Not statement.StatementDueDate Is Nothing Then
                            If Len(statement.StatementDueDate.Trim) = 8 Then
                                newBillSummary.StatementDueDate_ICOMS_ONLY = DateTime.ParseExact(statement.StatementDueDate.Trim, "yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture)
                            ElseIf statement.StatementDueDate = "9999999" Then
                                newBillSummary.BillDueUponReceipt = True
                            End If
                        End If
                        ' Every statement that reaches this point is added and flagged for
                        ' display; nothing is deduplicated, so repeated statements yield repeated
                        ' bills.
                        billAdded = True
                        newBillSummary.DisplayBillSummary = True
                        billList.Add(newBillSummary)
                    End If

                End If
            Next

            If billAdded Then Me.account.Bill = billList

        End If


        Return billList

    End Function

#End Region

#Region "Get via Security Questions"

    ''' <summary>
    ''' Returns True only when the chosen back end reports the account verified, and, if the
    ''' registration setting requires it, the account lookup also succeeds. When Verified comes back
    ''' False, the method returns False without setting _LastCCOMDisplayFriendlyExceptionMessage, so
    ''' an earlier message may still be there.
    ''' </summary>
    Public Overrides Function GetCPNIVerification(ByVal trackingid As String, ByVal accountID As String, ByVal pin As String) As Boolean

        ' Both responses start as fresh objects rather than Nothing. If an exception is thrown
        ' before a service call, the Catch block inspects these empty objects. It sees Nothing
        ' only when a service call itself returned Nothing.
        Dim IResponseCSG As New EntityEBSServices.GetCPNIVerificationResponseCSG
        Dim IResponseICOMS As New EntityEBSServices.GetCPNIVerificationResponseICOMS
        Dim serviceProviderEbsServices As IEBSServicesProvider

        Try
            Dim headerInfoCSG As EntityEBSServices.CsgHeaderInfo_CPNIVerification
            Dim csgRoutingArea As String
            Dim paramIRequestCSG As EntityEBSServices.GetCPNIVerificationRequestCSG
            Dim paramIRequestICOMS As EntityEBSServices.GetCPNIVerificationRequestICOMS

            Dim headerInfoICOMS As EntityEBSServices.IcomsHeaderInfo_CPNIVerification
            Dim icomsSiteId As String

            Dim serviceHeaderInfoICOMS As EntityEBSServices.IcomsHeaderInfo
            Dim accountCriteria As EntityEBSServices.AccountCriteriaCSG
            Dim paramAccountInfo As EntityEBSServices.GetAccountsRequestCSG
            Dim RAccountInfo As EntityEBSServices.GetAccountsResponseCSG
            Dim accountCSG As EntityEBSServices.AccountCSG
            Dim serviceRequestICOMS As EntityEBSServices.GetAccountDetailsRequest
            Dim serviceResponseICOMS As EntityEBSServices.GetAccountDetailsResponse
            Dim displayMessage As String


            ' The tracking id is stored before any validation, so even early rejections leave it
            ' set for the session save in Finally.
            Me.TrackingID = trackingid

            ' The account is created when missing so that BillingVendorType can be recorded on it
            ' during validation.
            If account Is Nothing Then
                account = New BLAccount
            End If

            ' The Nothing check must come first, because the Trim call below would throw on a
            ' Nothing value. Trimming happens after IsNumeric, and the length rules below apply to
            ' the trimmed value.
            If accountID Is Nothing Then
                _LastCCOMDisplayFriendlyExceptionMessage = "Account number must be provided for validation."
                Return False
            End If
            If Not IsNumeric(accountID) Then
                _LastCCOMDisplayFriendlyExceptionMessage = "Account number must be numeric for validation."
                Return False
            End If
            accountID = accountID.Trim
            ' Routing rules: more than 19 characters is rejected. 17 to 19 characters starting
            ' with 1 through 5 selects ICOMS. Exactly 16 characters starting with 8 selects CSG.
            ' Shorter numbers are rejected. A 16-digit number starting with anything else gets the
            ' same length message as a short one.
            If accountID.Length > 19 Then
                _LastCCOMDisplayFriendlyExceptionMessage = "Account numbers may not contain more than 19 characters for validation."
                Return False
            ElseIf accountID.Length > 16 Then
                Select Case accountID.Substring(0, 1)
                    Case "1", "2", "3", "4", "5"
                        account.BillingVendorType = CommonEntities.Library.Enumerations.BillingVendorType.ICOM
                    Case Else
                        _LastCCOMDisplayFriendlyExceptionMessage = "Account numbers must begin with 1, 2, 3, 4, or 5 for validation."
                        Return False
                End Select
            ElseIf accountID.Length = 16 Then
                Select Case accountID.Substring(0, 1)
                    Case "8"
                        account.BillingVendorType = CommonEntities.Library.Enumerations.BillingVendorType.CSG
                    Case Else
                        _LastCCOMDisplayFriendlyExceptionMessage = "Your account number should be at least 16 digits in length.  Please check your account number located on the upper right corner of your statement and try again."
                        Return False
                End Select
            Else
                _LastCCOMDisplayFriendlyExceptionMessage = "Your account number should be at least 16 digits in length.  Please check your account number located on the upper right corner of your statement and try again."
                Return False
            End If

            ' Every path that passes validation has set the vendor type to CSG or ICOM, so one of
            ' the two cases below runs.
            Select Case account.BillingVendorType

                Case CommonEntities.Library.Enumerations.BillingVendorType.CSG

                    headerInfoCSG = New EntityEBSServices.CsgHeaderInfo_CPNIVerification
                    paramIRequestCSG = New EntityEBSServices.GetCPNIVerificationRequestCSG
                    paramIRequestCSG.AccountNumber = accountID
                    ' The CSG routing area is the first six digits followed by "00"; for example,
                    ' "8123456789012345" gives "81234500".
                    csgRoutingArea = accountID.Substring(0, 6) & "00"
                    headerInfoCSG.RoutingArea = csgRoutingArea
                    paramIRequestCSG.CsgHeaderInfo = headerInfoCSG
                    paramIRequestCSG.PIN = pin
                    ' Activator.GetObject only builds a remoting proxy for the configured URL.
                    ' Connection problems surface at the service call and are handled by the Catch
                    ' block, not here.
                    serviceProviderEbsServices = DirectCast(Activator.GetObject(GetType(IEBSServicesProvider), CStr(System.Web.HttpContext.Current.Application("RemoteURL_EBSServicesProvider"))), IEBSServicesProvider)
                    IResponseCSG = serviceProviderEbsServices.GetCPNIVerificationFromCSG(paramIRequestCSG)
                    ' On a reported service error, the back end's friendly message is used when
                    ' present, otherwise a fixed fallback. The error is logged as handled and
                    ' False is returned, and the Finally block still saves the session.
                    If IResponseCSG.Exception Then
                        If Not IResponseCSG.DraviVio_Friendly_Messages Is Nothing Then
                            _LastCCOMDisplayFriendlyExceptionMessage = IResponseCSG.DraviVio_Friendly_Messages
                        Else
                            _LastCCOMDisplayFriendlyExceptionMessage = "Unable to validate Security Code"
                        End If
                        Common.LogException(New Exception("Account Manager - GetCPNIVerification failed for CSG as:" & IResponseCSG.ExceptionMessage), CommonEntities.Library.Enumerations.ExceptionSeverity.Handled)
                        Return False
                    End If
                    If Not IResponseCSG.Verified Then
                        Return False
                    Else

                        ' Only a trimmed value of exactly "T" goes on to the account lookup. A
                        ' missing, blank, lowercase "t" or "true" value returns True right after
                        ' verification. This is stricter than the Contains("T") test used for the
                        ' 16-digit setting.
                        displayMessage = CStr(System.Web.HttpContext.Current.Application("USE_REGISTRATION_WS"))

                        If Not displayMessage Is Nothing Then
                            If displayMessage.Trim <> "" Then

                                If displayMessage.Trim.Trim() = "T" Then
                                    'registration service
                                Else
                                    Return True

                                End If

                            Else
                                Return True

                            End If

                        Else
                            Return True

                        End If
                        ' The lookup reuses the same proxy and searches by the full 16-digit
                        ' account number sent for verification.
                        accountCriteria = New EntityEBSServices.AccountCriteriaCSG()
                        accountCriteria.Item = paramIRequestCSG.AccountNumber
                        accountCriteria.ItemElementName = EntityEBSServices.ItemChoiceTypeCSG.accountNumber
                        paramAccountInfo = New EntityEBSServices.GetAccountsRequestCSG(Nothing, accountCriteria)
                        RAccountInfo = serviceProviderEbsServices.GetAccountsFromCSG(paramAccountInfo)

                        If Not RAccountInfo Is Nothing Then

                            If RAccountInfo.Exception Then

                                If Not RAccountInfo.DraviVio_Friendly_Messages Is Nothing Then

                                    _LastCCOMDisplayFriendlyExceptionMessage = RAccountInfo.DraviVio_Friendly_Messages
                                Else
                                    _LastCCOMDisplayFriendlyExceptionMessage = "Unable to validate Security Code"
                                End If
                                Common.LogException(New Exception("Account Manager - GetCPNIVerification failed for CSG as:" & RAccountInfo.ExceptionMessage), CommonEntities.Library.Enumerations.ExceptionSeverity.Handled)
                                Return False
                            End If


                            If Not RAccountInfo.Accounts Is Nothing Then

                                If RAccountInfo.Accounts.Length > 0 Then


                                    ' Only the first returned account is used, even if several
                                    ' match.
                                    accountCSG = RAccountInfo.Accounts(0)

                                    If account Is Nothing Then
                                        account = New BLAccount
                                    End If

                                    If account.Address Is Nothing Then
                                        account.Address = New BLAddress
                                    End If

                                    ' The zip code is cut to its first five characters. A ZipCode
                                    ' shorter than five characters makes Substring throw, and the
                                    ' Catch block turns that into a False result.
                                    If Not accountCSG.ZipCode Is Nothing Then
                                        account.Address.Zip = accountCSG.ZipCode.Substring(0, 5)
                                    End If

                                    ' The phone is copied as returned and may be Nothing; unlike
                                    ' the ICOMS branch, a missing phone or zip does not fail here.
                                    account.Phone = accountCSG.PrimaryPhone
                                Else

                                    _LastCCOMDisplayFriendlyExceptionMessage = "Unable to create account, Phone Number and Zip Code associated to account were not found"
                                    Common.LogException(New Exception("Account Manager - GetCPNIVerification failed for CSG as:" & "Unable to create account, Phone Number and Zip Code associated to account were not found"), CommonEntities.Library.Enumerations.ExceptionSeverity.Handled)
                                    Return False
                                End If
                            Else
                                _LastCCOMDisplayFriendlyExceptionMessage = "Unable to create account, Phone Number and Zip Code associated to account were not found"
                                Common.LogException(New Exception("Account Manager - GetCPNIVerification failed for CSG as:" & "Unable to create account, Phone Number and Zip Code associated to account were not found"), CommonEntities.Library.Enumerations.ExceptionSeverity.Handled)
                                Return False

                            End If
                        Else

                            _LastCCOMDisplayFriendlyExceptionMessage = "Unable to create account, Phone Number and Zip Code associated to account were not found"
                            Common.LogException(New Exception("Account Manager - GetCPNIVerification failed for CSG as:" & "Unable to create account, Phone Number and Zip Code associated to account were not found"), CommonEntities.Library.Enumerations.ExceptionSeverity.Handled)
                            Me.SetSession("AccountManager", Me.ValuesForSetSession)
                            Return False

                        End If


                        ' Success after the lookup; the session is saved by the Finally block.
                        Return True
                    End If

                Case CommonEntities.Library.Enumerations.BillingVendorType.ICOM

                    headerInfoICOMS = New EntityEBSServices.IcomsHeaderInfo_CPNIVerification
                    paramIRequestICOMS = New EntityEBSServices.GetCPNIVerificationRequestICOMS
                    ' ICOMS numbers are split positionally: the first three digits form the site
                    ' id and the next nine the account number. For example, "10012345678900000"
                    ' gives site "100" and account "123456789". Digits after the twelfth are not
                    ' sent.
                    paramIRequestICOMS.AccountNumber = accountID.Substring(3, 9)
                    icomsSiteId = accountID.Substring(0, 3)
                    headerInfoICOMS.SiteId = icomsSiteId
                    paramIRequestICOMS.IcomsHeaderInfo = headerInfoICOMS
                    paramIRequestICOMS.PIN = pin
                    serviceProviderEbsServices = DirectCast(Activator.GetObject(GetType(IEBSServicesProvider), CStr(System.Web.HttpContext.Current.Application("RemoteURL_EBSServicesProvider"))), IEBSServicesProvider)
                    IResponseICOMS = serviceProviderEbsServices.GetCPNIVerificationFromICOMS(paramIRequestICOMS)
                    If IResponseICOMS.Exception Then
                        If Not IResponseICOMS.DraviVio_Friendly_Messages Is Nothing Then
                            _LastCCOMDisplayFriendlyExceptionMessage = IResponseICOMS.DraviVio_Friendly_Messages
                        Else
                            _LastCCOMDisplayFriendlyExceptionMessage = "The account number entered was unable to be validated.  Please reference the account number and security code on your bill and try again."
                        End If
                        Common.LogException(New Exception("Account Manager - GetCPNIVerification failed for ICOMS as:" & IResponseICOMS.ExceptionMessage), CommonEntities.Library.Enumerations.ExceptionSeverity.Handled)
                        Return False
                    End If
                    If Not IResponseICOMS.Verified Then
                        Return False
                    Else

                        'ICOMS Conversion Change -- Start
                        displayMessage = CStr(System.Web.HttpContext.Current.Application("USE_REGISTRATION_WS"))

                        If Not displayMessage Is Nothing Then
                            If displayMessage.Trim <> "" Then

                                ' As in the CSG branch, only an exact "T" continues to the details
                                ' lookup; anything else returns True now.
                                If displayMessage.Trim.Trim() = "T" Then
                                    'registration service
                                Else
                                    Return True

                                End If

                            Else
                                Return True

                            End If

                        Else
                            Return True

                        End If

                        serviceRequestICOMS = New EntityEBSServices.GetAccountDetailsRequest
                        serviceResponseICOMS = New EntityEBSServices.GetAccountDetailsResponse
                        serviceHeaderInfoICOMS = New EntityEBSServices.IcomsHeaderInfo

                        ' The three-digit text site id is mapped to the service's SiteId
                        ' enumeration. An id outside "100" to "600", such as "123", leaves the
                        ' header's SiteId at its default value.
                        Select Case headerInfoICOMS.SiteId
                            Case "100"
                                serviceHeaderInfoICOMS.SiteId = EntityEBSServices.SiteId.Item100
                            Case "200"
                                serviceHeaderInfoICOMS.SiteId = EntityEBSServices.SiteId.Item200
                            Case "300"
                                serviceHeaderInfoICOMS.SiteId = EntityEBSServices.SiteId.Item300
                            Case "400"
                                serviceHeaderInfoICOMS.SiteId = EntityEBSServices.SiteId.Item400
                            Case "500"
                                serviceHeaderInfoICOMS.SiteId = EntityEBSServices.SiteId.Item500
                            Case "600"
                                serviceHeaderInfoICOMS.SiteId = EntityEBSServices.SiteId.Item600
                        End Select

                        serviceRequestICOMS.IcomsHeaderInfo = serviceHeaderInfoICOMS
                        serviceRequestICOMS.Criteria = New EntityEBSServices.AccountCriteriaICOMS()
                        ' Account details are requested with the nine-digit number extracted for
                        ' verification, not the full input.
                        serviceRequestICOMS.Criteria.Item = paramIRequestICOMS.AccountNumber
                        serviceRequestICOMS.Criteria.ItemElementName = EntityEBSServices.ItemChoiceTypeICOMS.accountNumber
                        serviceResponseICOMS = serviceProviderEbsServices.GetAccountDetailsFromICOMS(serviceRequestICOMS)

                        If Not serviceResponseICOMS Is Nothing Then

                            If serviceResponseICOMS.Exception Then

                                If Not serviceResponseICOMS.DraviVio_Friendly_Messages Is Nothing Then
                                    _LastCCOMDisplayFriendlyExceptionMessage = serviceResponseICOMS.DraviVio_Friendly_Messages
                                Else
                                    _LastCCOMDisplayFriendlyExceptionMessage = "Unable to validate Security Code"
                                End If
                                Common.LogException(New Exception("Account Manager - GetCPNIVerification failed for CSG as:" & serviceResponseICOMS.ExceptionMessage), CommonEntities.Library.Enumerations.ExceptionSeverity.Handled)
                                Return False
                            End If

                            If Not serviceResponseICOMS.AccountInfo Is Nothing Then

                                If Not serviceResponseICOMS.AccountInfo.Account Is Nothing Then

                                    ' Here both the zip code and the primary phone must be
                                    ' present; if either is missing, verification is treated as
                                    ' failed.
                                    If Not serviceResponseICOMS.AccountInfo.Account.ZipCode Is Nothing Then

                                        If Not serviceResponseICOMS.AccountInfo.Account.PrimaryPhone Is Nothing Then

                                            If account Is Nothing Then
                                                account = New BLAccount
                                            End If

                                            If account.Address Is Nothing Then
                                                account.Address = New BLAddress
                                            End If

                                            If Not serviceResponseICOMS.AccountInfo.Account.ZipCode Is Nothing Then
                                                account.Address.Zip = serviceResponseICOMS.AccountInfo.Account.ZipCode.Substring(0, 5)
                                            End If

                                            account.Phone = serviceResponseICOMS.AccountInfo.Account.PrimaryPhone
                                        Else
                                            _LastCCOMDisplayFriendlyExceptionMessage = "Unable to create account, Phone Number and Zip Code associated to account were not found"
                                            Common.LogException(New Exception("Account Manager - GetCPNIVerification failed for CSG as:" & "Unable to create account, Phone Number and Zip Code associated to account were not found"), CommonEntities.Library.Enumerations.ExceptionSeverity.Handled)
                                            Return False
                                        End If
                                    Else
                                        _LastCCOMDisplayFriendlyExceptionMessage = "Unable to create account, Phone Number and Zip Code associated to account were not found"
                                        Common.LogException(New Exception("Account Manager - GetCPNIVerification failed for CSG as:" & "Unable to create account, Phone Number and Zip Code associated to account were not found"), CommonEntities.Library.Enumerations.ExceptionSeverity.Handled)
                                        Me.SetSession("AccountManager", Me.ValuesForSetSession)
                                        Return False
                                    End If
                                Else
                                    _LastCCOMDisplayFriendlyExceptionMessage = "Unable to create account, Phone Number and Zip Code associated to account were not found"
                                    Common.LogException(New Exception("Account Manager - GetCPNIVerification failed for CSG as:" & "Unable to create account, Phone Number and Zip Code associated to account were not found"), CommonEntities.Library.Enumerations.ExceptionSeverity.Handled)
                                    Me.SetSession("AccountManager", Me.ValuesForSetSession)
                                    Return False
                                End If
                            Else
                                _LastCCOMDisplayFriendlyExceptionMessage = "Unable to create account, Phone Number and Zip Code associated to account were not found"
                                Common.LogException(New Exception("Account Manager - GetCPNIVerification failed for CSG as:" & "Unable to create account, Phone Number and Zip Code associated to account were not found"), CommonEntities.Library.Enumerations.ExceptionSeverity.Handled)
                                Me.SetSession("AccountManager", Me.ValuesForSetSession)
                                Return False
                            End If
                        Else
                            _LastCCOMDisplayFriendlyExceptionMessage = "Unable to create account, Phone Number and Zip Code associated to account were not found"
                            Common.LogException(New Exception("Account Manager - GetCPNIVerification failed for CSG as:" & "Unable to create account, Phone Number and Zip Code associated to account were not found"), CommonEntities.Library.Enumerations.ExceptionSeverity.Handled)
                            Me.SetSession("AccountManager", Me.ValuesForSetSession)
                            Return False
                        End If

                        ' Session is saved explicitly before returning success, and again by the
                        ' Finally block.
                        Me.SetSession("AccountManager", Me.ValuesForSetSession)
                        Return True
                    End If

            End Select


            ' Reached only if the vendor type matched neither case above.
            Return False

        Catch ex As Exception

            ' Any exception, including remoting failures and Substring or parse errors, is logged
            ' as handled. The message is then chosen by vendor type, and execution falls through
            ' to the final Return False.
            Common.LogException(ex, CommonEntities.Library.Enumerations.ExceptionSeverity.Handled)

            If Not account Is Nothing Then
                Select Case account.BillingVendorType

                    Case CommonEntities.Library.Enumerations.BillingVendorType.CSG
                        ' Prefers the friendly message from the verification response; otherwise a
                        ' vendor-specific generic message is shown.
                        If Not IResponseCSG Is Nothing Then
                            If Not IResponseCSG.DraviVio_Friendly_Messages Is Nothing Then
                                _LastCCOMDisplayFriendlyExceptionMessage = IResponseCSG.DraviVio_Friendly_Messages
                            Else
                                _LastCCOMDisplayFriendlyExceptionMessage = "Could not authenticate username/Security question/Security answer combination for CSG at this time."
                            End If
                        Else
                            _LastCCOMDisplayFriendlyExceptionMessage = "Could not authenticate username/Security question/Security answer combination for CSG at this time."
                        End If
                    Case CommonEntities.Library.Enumerations.BillingVendorType.ICOM
                        If Not IResponseICOMS Is Nothing Then
                            If Not IResponseICOMS.DraviVio_Friendly_Messages Is Nothing Then
                                _LastCCOMDisplayFriendlyExceptionMessage = IResponseICOMS.DraviVio_Friendly_Messages
                            Else
                                _LastCCOMDisplayFriendlyExceptionMessage = "Could not authenticate username/Security question/Security answer combination for ICOMS at this time."
                            End If
                        Else
                            _LastCCOMDisplayFriendlyExceptionMessage = "Could not authenticate username/Security question/Security answer combination for ICOMS at this time."
                        End If
                End Select
            Else
                _LastCCOMDisplayFriendlyExceptionMessage = "Could not authenticate username/Security question/Security answer combination at this time."
            End If
        Finally
            ' Runs on every exit, including the early validation returns, so the manager state and
            ' any message set above are always saved to session; the proxy reference is then
            ' released.
            Me.SetSession("AccountManager", Me.ValuesForSetSession)
            serviceProviderEbsServices = Nothing
        End Try

        ' Reached only after the Catch block; every successful path returns inside the Try.
        Return False
    End Function

#End Region

End Class
