''' <summary>
''' The EBS provider's jobs through the gateway's remoting URL, against the EBS service stand-ins
''' (stubs/Services/EBS, data in App_Data/ebs.xml): CSG account 8155100010000123 (customer C8000123, PIN 1234,
''' ICOMS account 100200300 at site 100 before), CSG account 8000456 of the same customer, and
''' lineup 101 serving zips 62701 and 62702.
''' </summary>
Public Class EBSServicesProviderTests

    ''' <summary>
    ''' Resolved through the gateway by provider name; xUnit builds a new class instance for every
    ''' Fact, so each test gets its own provider reference.
    ''' </summary>
    Private ReadOnly Provider As IEBSServicesProvider = Gateway.Provider(Of IEBSServicesProvider)("EBSServicesProvider")

    ''' <summary>
    ''' ItemElementName tells the service which choice Item holds, so the string is read as a CSG
    ''' account number rather than another kind of key.
    ''' </summary>
    Private Shared Function AccountNumber(ByVal account As String) As AccountCriteriaCSG
        Return New AccountCriteriaCSG With {.Item = account, .ItemElementName = ItemChoiceTypeCSG.AccountNumber}
    End Function

    ''' <summary>
    ''' Account and amount are fixed, so a test can switch between approval and decline by the
    ''' expiration alone; this ICOMS form takes the expiration as four digits with no slash.
    ''' </summary>
    Private Shared Function Card(ByVal expiration As String) As CardPayment
        Return New CardPayment With {.AccountId = "100200300", .CCNumber = "4111111111111111", .CCExpirationDate = expiration, .Amount = 25D}
    End Function

    ''' <summary>
    ''' The CSG shape nests the card under CreditCard and takes its expiration with a slash, unlike
    ''' Card above.
    ''' </summary>
    Private Shared Function CsgCard(ByVal expiration As String) As CardPaymentRequest
        Return New CardPaymentRequest With {.AccountId = "8155100010000123", .CreditCard = New CardPaymentRequestCreditCard With {.Number = "4111111111111111", .ExpirationDate = expiration, .Amount = 25D}}
    End Function

    ''' <summary>
    ''' One header object is shared by every test; the field is ReadOnly but the object is not, so a
    ''' test that set its SiteId would change the site for all later calls.
    ''' </summary>
    Private Shared ReadOnly Site100 As New IcomsHeaderInfo With {.SiteId = SiteId.Site100}

    <Fact>
    Public Sub Lineup_ByIdBySystemFtaAndByZip()
        ' The zip lookup and the system/FTA lookups are expected to reach the same lineup, with
        ' lineup ID 101 checked at the end.
        Dim byZip As GetLineupByZipZip4Response = Provider.GetLineupByZipZip4(New GetLineupByZipZip4Request With {.ZipInfo = New ZipInfo With {.Zip = "62701"}})
        ' Passing ExceptionMessage as the assertion message makes a failed call report the
        ' service's text instead of a bare false.
        Assert.False(byZip.Exception, byZip.ExceptionMessage)
        Assert.Equal("Springfield Digital", byZip.SingleLineup.LineupName)
        Assert.Equal(3, byZip.SingleLineup.LineupChannels.Length)

        Dim system As New SystemInfo With {.SystemCode = "SPR", .FTA = "8155", .ServiceLevelName = "Basic"}
        ' This request also carries ServiceLevelName, and a single channel is expected here
        ' against the three returned by zip.
        Dim byId As GetLineupByIDResponse = Provider.GetLineupByID(New GetLineupByIDRequest With {.SystemInfo = system})
        Assert.Equal("Public TV", Assert.Single(byId.SingleLineup.LineupChannels).ChannelName)
        Dim byFta As GetLineupBySystemFTAResponse = Provider.GetLineupBySystemFTA(New GetLineupBySystemFTARequest With {.SystemInfo = New SystemInfo With {.SystemCode = "SPR", .FTA = "8155"}})
        Assert.Equal(101, byFta.SingleLineup.LineupID)
    End Sub

    <Fact>
    Public Sub Lineup_ZipOutsideTheArea_IsTheServicesReturnCode()
        ' Failure comes back inside the response as the Exception flag plus the service's return
        ' code in ExceptionMessage, not as a thrown exception, and the lineup is left Nothing.
        Dim response As GetLineupByZipZip4Response = Provider.GetLineupByZipZip4(New GetLineupByZipZip4Request With {.ZipInfo = New ZipInfo With {.Zip = "99999"}})
        Assert.True(response.Exception)
        Assert.Equal("NoDataFound", response.ExceptionMessage)
        Assert.Null(response.SingleLineup)
    End Sub

    <Fact>
    Public Sub Accounts_FromCsgAndIcoms_DetailsAndCustomer()
        ' Only the criteria picks the account; the first constructor argument is passed as
        ' Nothing.
        Dim csg As GetAccountsResponseCSG = Provider.GetAccountsFromCSG(New GetAccountsRequestCSG(Nothing, AccountNumber("8155100010000123")))
        Assert.False(csg.Exception, csg.ExceptionMessage)
        Assert.Equal("C8000123", Assert.Single(csg.Accounts).CustomerId)

        ' ICOMS lookups need the site header as well as the account: the same account under
        ' Site200 fails below.
        Dim icoms As GetAccountStatementsAllResponseICOMS = Provider.GetAccountsFromICOMS(New GetAccountStatementsAllRequestICOMS(Site100, "100200300"))
        Assert.False(icoms.Exception, icoms.ExceptionMessage)
        ' The total is compared as the string "60.00", so two-decimal formatting is part of what
        ' the provider returns, unlike the decimal StatementBalance checked later.
        Assert.Equal("60.00", Assert.Single(icoms.AccountStatementAllInfo.Statement).TotalStatementAmount)

        Dim details As GetAccountDetailsResponse = Provider.GetAccountDetailsFromICOMS(New GetAccountDetailsRequest With {.IcomsHeaderInfo = Site100, .Criteria = New AccountCriteriaICOMS With {.Item = "100200300", .ItemElementName = ItemChoiceTypeICOMS.AccountId}})
        Assert.Equal("Roe", details.AccountInfo.Account.LastName)

        Dim customer As GetCustomerResponse = Provider.GetCustomer(New GetCustomerRequest With {.CustomerID = "C8000123"})
        Assert.False(customer.Exception, customer.ExceptionMessage)
        Assert.Equal({"Jane", "Doe"}, customer.Name.Items)
    End Sub

    <Fact>
    Public Sub AccountDetails_LinesOfBusinessWithoutEquipmentOutletsOrServices()
        ' Three lines of business with different shapes: equipment but no outlets, an outlet with
        ' one service but no equipment, and an outlet with no services. Assert.Empty throws on
        ' Nothing, so every absent collection must arrive as an empty array.
        Dim details As GetAccountDetailsResponse = Provider.GetAccountDetailsFromICOMS(New GetAccountDetailsRequest With {.IcomsHeaderInfo = Site100, .Criteria = New AccountCriteriaICOMS With {.Item = "100400500", .ItemElementName = ItemChoiceTypeICOMS.AccountId}})
        Assert.False(details.Exception, details.ExceptionMessage)
        Dim lines As AccountDetailsLineOfBusiness() = details.AccountInfo.Account.AccountDetails
        Assert.Equal("M4005001", Assert.Single(lines(0).Equipment).SerialNumber)
        Assert.Empty(lines(0).Outlets)
        Assert.Empty(lines(1).Equipment)
        Assert.Equal("HSD50", Assert.Single(Assert.Single(lines(1).Outlets).Services).Code)
        Assert.Empty(Assert.Single(lines(2).Outlets).Services)
    End Sub

    <Fact>
    Public Sub Accounts_UnknownAccountOrSite_IsNotFound()
        ' An unknown CSG account gives the same NoDataFound return code as an unserved zip.
        Dim csg As GetAccountsResponseCSG = Provider.GetAccountsFromCSG(New GetAccountsRequestCSG(Nothing, AccountNumber("8000999")))
        Assert.True(csg.Exception)
        Assert.Equal("NoDataFound", csg.ExceptionMessage)
        Dim otherSite As GetAccountStatementsAllResponseICOMS = Provider.GetAccountsFromICOMS(New GetAccountStatementsAllRequestICOMS(New IcomsHeaderInfo With {.SiteId = SiteId.Site200}, "100200300"))
        Assert.True(otherSite.Exception)
        ' Statements report an unknown account as a full sentence naming it, not as a return code,
        ' so the message format depends on the operation.
        Dim statements As GetCustomerStatementsResponse = Provider.GetCustomerStatements(New GetCustomerStatementsRequest With {.AccountId = "8000999"})
        Assert.Equal("Account 8000999 was not found.", statements.ExceptionMessage)
    End Sub

    <Fact>
    Public Sub Statements_AndTransferredAccounts()
        Dim statements As GetCustomerStatementsResponse = Provider.GetCustomerStatements(New GetCustomerStatementsRequest With {.AccountId = "8155100010000123"})
        Assert.False(statements.Exception, statements.ExceptionMessage)
        ' The nested Single checks require exactly one account entry holding exactly one
        ' statement.
        Dim statement As Statement = Assert.Single(Assert.Single(statements.AccountStatementAllInfo).Statements)
        Assert.Equal(45.5D, statement.StatementBalance)
        Assert.Equal(EntityEBSServices.StatementType.Statement, statement.StatementType)

        Dim transferred As GetDataResponse = Provider.GetTransferedAccounts(New GetDataRequest With {.CustomerId = "C8000123"})
        ' Assert.Equal compares the arrays in order, so the requested account must come first and
        ' the customer's other account second.
        Assert.Equal({"8155100010000123", "8000456"}, transferred.TransferedAccounts)
    End Sub

    <Fact>
    Public Sub Payments_CardAndBank_CsgAndIcoms()
        ' Payment is an array and each entry gets its own result; one card is sent, so exactly one
        ' result is expected.
        Dim csgCardPayment As AddCardPaymentResponseCSG = Provider.AddCardPaymentCSG(New AddCardPaymentRequestCSG With {.Payment = {CsgCard("12/2030")}})
        Assert.False(csgCardPayment.Exception, csgCardPayment.ExceptionMessage)
        Assert.Equal("Approved", Assert.Single(csgCardPayment.Payment).Authorization.Response)
        Dim icomsCard As AddCardPaymentResponseICOMS = Provider.AddCardPaymentICOMS(New AddCardPaymentRequestICOMS With {.IcomsHeaderInfo = Site100, .CardPayment = {Card("1230")}})
        Assert.False(icomsCard.Exception, icomsCard.ExceptionMessage)
        ' The ICOMS authorization text carries the amount with two decimals: the 25D set in Card
        ' shows as "Approved 25.00".
        Assert.Equal("Approved 25.00", Assert.Single(icomsCard.CardPayment).AuthMessage)

        Dim bank As New EFTPaymentRequestBankAccount With {.Number = "12345678", .RoutingNumber = "011000015", .Amount = 30D}
        Dim csgBank As AddEFTPaymentResponseCSG = Provider.AddEFTPaymentCSG(New AddEFTPaymentRequestCSG With {.Payment = {New EFTPaymentRequest With {.AccountId = "8155100010000123", .BankAccount = bank}}})
        Assert.False(csgBank.Exception, csgBank.ExceptionMessage)
        ' Only the echoed account ID is checked here; the Exception flag is not asserted for this
        ' call.
        Dim icomsBank As AddEFTPaymentResponseICOMS = Provider.AddEFTPaymentICOMS(New AddEFTPaymentRequestICOMS With {.IcomsHeaderInfo = Site100, .EFTPayment = {New EFTPayment With {.AccountId = "100200300", .BankAccountRoutingNo = "011000015", .Amount = 30D}}})
        Assert.Equal("100200300", Assert.Single(icomsBank.EFTPayment).AccountId)
    End Sub

    <Fact>
    Public Sub Payments_ExpiredCardOrBadRoutingNumber_AreDeclined()
        ' A decline comes back as Exception set with a message starting "Declined:", the same
        ' channel used for lookup failures.
        Dim icoms As AddCardPaymentResponseICOMS = Provider.AddCardPaymentICOMS(New AddCardPaymentRequestICOMS With {.IcomsHeaderInfo = Site100, .CardPayment = {Card("0120")}})
        Assert.True(icoms.Exception)
        Assert.Equal("Declined: card expired", icoms.ExceptionMessage)
        ' Only the routing number is filled in, so the decline reported must come from the routing
        ' check rather than the missing account number or amount.
        Dim csg As AddEFTPaymentResponseCSG = Provider.AddEFTPaymentCSG(New AddEFTPaymentRequestCSG With {.Payment = {New EFTPaymentRequest With {.AccountId = "8155100010000123", .BankAccount = New EFTPaymentRequestBankAccount With {.RoutingNumber = "123456789"}}}})
        Assert.Equal("Declined: invalid routing number", csg.ExceptionMessage)
    End Sub

    <Fact>
    Public Sub Verification_CpniAndAccountCrossReferences()
        Dim csg As GetCPNIVerificationResponseCSG = Provider.GetCPNIVerificationFromCSG(New GetCPNIVerificationRequestCSG With {.AccountNumber = "8155100010000123", .PIN = "1234"})
        Assert.True(csg.Verified, csg.ExceptionMessage)
        ' The ICOMS header is a separate type whose SiteId is the string "100" rather than the
        ' SiteId enum used elsewhere.
        Dim icoms As GetCPNIVerificationResponseICOMS = Provider.GetCPNIVerificationFromICOMS(New GetCPNIVerificationRequestICOMS With {.AccountNumber = "100200300", .PIN = "1234", .IcomsHeaderInfo = New IcomsHeaderInfo_CPNIVerification With {.SiteId = "100"}})
        Assert.False(icoms.Exception, icoms.ExceptionMessage)
        ' The same PIN that verifies on CSG gives Verified False here without setting Exception,
        ' so a failed verification is not treated as an error.
        Assert.False(icoms.Verified)

        ' Both conversion directions share GetDataRequest and differ only in which account field
        ' is filled; ICOMS to CSG returns a list, CSG to ICOMS returns a single value.
        Dim csgAccounts As GetDataResponse = Provider.FindCSGAccountNumber(New GetDataRequest With {.AccountNumberICOMS = "100200300"})
        Assert.Equal("8155100010000123", Assert.Single(csgAccounts.ConvertedAccounts).AccountID)
        Dim icomsAccount As GetDataResponseCSGToICOMSConversion = Provider.FindICOMSAccountNumberFromCSGAccountNumber(New GetDataRequest With {.AccountNumberCSG = "8155100010000123"})
        Assert.Equal("100200300", icomsAccount.PreConversionICOMSAccountNumber)
    End Sub

    <Fact>
    Public Sub Address_ServiceabilityLocationAndLerg()
        Dim address As New ServiceabilityCriteriaAddress With {.AddressLine1 = "40 Lake Rd", .ZipCode = "62702"}
        Dim serviceability As GetServiceabilityResponse = Provider.GetServiceability(New GetServiceabilityRequest With {.Criteria = New ServiceabilityCriteria With {.Item = address, .ItemElementName = ItemChoiceType.Address}})
        Assert.False(serviceability.Exception, serviceability.ExceptionMessage)
        Dim result As GetServiceabilityResponseServiceabilityResult = Assert.Single(serviceability.ServiceabilityResult)
        ' Availability is compared in service order, so the first two services must be available
        ' and the third not.
        Assert.Equal({True, True, False}, result.LocationAvailableServices.Service.Select(Function(s) s.Available))
        ' The resident account at this address is the customer's second CSG account, not the one
        ' used by the other tests.
        Assert.Equal("8000456", Assert.Single(result.LocationResidentServices).AccountNumber)

        Dim location As GetLocationByPhoneResponse = Provider.GetLocationByPhone(New GetLocationByPhoneRequest With {.TelephoneNumber = "2175550111"})
        Assert.Equal("9 Oak Ave", Assert.Single(location.Address).AddressLine1)
        ' NPA and NXX are passed as numbers, not strings.
        Dim lerg As GetLerg6ByNpaNxxResponse = Provider.GetLerg6ByNpaNxx(New GetLerg6ByNpaNxxRequest With {.NPA = 217, .NXX = 555})
        Assert.Equal("SPRINGFLD", Assert.Single(lerg.LergItems).RC_ABBRE)
    End Sub

    <Fact>
    Public Sub UpdateCustomField_IsKeptByTheCustomer()
        ' The index is a string, and the check uses Contains, so the response may return other
        ' custom fields alongside the updated one.
        Dim field As New customFieldUpdate With {.Index = "4", .Value = "Paperless"}
        Dim response As UpdateCustomFieldResponse = Provider.UpdateCustomField(New UpdateCustomFieldRequest With {.CustomerID = "C8000123", .CustomField = field})
        Assert.False(response.Exception, response.ExceptionMessage)
        Assert.Contains(response.CustomField, Function(f) f.Index = "4" AndAlso f.Value = "Paperless")
    End Sub

    <Fact>
    Public Sub GetELOA_VerifiesTheNameAtTheNumber()
        Dim verified As GetELOAResponse = Provider.GetELOA(New GetELOARequest With {.TelephoneNbr = "2175550100", .FirstName = "Jane", .LastName = "Doe"})
        Assert.False(verified.Exception, verified.ExceptionMessage)
        Assert.Equal("Verified", verified.TPVResponse.Status)
        ' Changing only the first name makes the name no longer match the number, so ReasonCode
        ' "01" comes back instead of Verified; Exception is not asserted for this call.
        Dim other As GetELOAResponse = Provider.GetELOA(New GetELOARequest With {.TelephoneNbr = "2175550100", .FirstName = "John", .LastName = "Doe"})
        Assert.Equal("01", other.TPVResponse.ReasonCode)
    End Sub

    <Fact>
    Public Sub Orders_CsgIcomsAndCustomerOrderCriteria()
        Dim csg As GetOrdersResponseCSG = Provider.GetOrderCSG(New GetOrdersRequestCSG With {.CustomerId = "C8000123"})
        Assert.False(csg.Exception, csg.ExceptionMessage)
        Assert.Equal("O-5001", Assert.Single(csg.GetOrdersResult).OrderId)
        ' CSG orders are found by customer ID, but ICOMS orders need the site header plus the
        ' account ID.
        Dim icoms As GetOrdersResponseICOMS = Provider.GetOrderICOMS(New GetOrdersRequestICOMS With {.IcomsHeaderInfo = Site100, .AccountId = "100200300"})
        Assert.False(icoms.Exception, icoms.ExceptionMessage)
        Assert.Equal("WO-7001", Assert.Single(icoms.GetOrdersResult.OrderInfo).WorkOrderNumber)

        Dim house As New CustomerOrderCriteriaHouse With {.AccountID = "8155100010000123", .OccupantStatus = CustomerOrderCriteriaHouseOccupantStatus.Current}
        ' RequestType tells the service that Item holds a house criterion; the response nests
        ' House, then Resident, then Order, with LOB beside Resident under House.
        Dim criteria As GetCustomerOrderCriteriaResponse = Provider.GetCustomerOrderCriteria(New GetCustomerOrderCriteriaRequest With {.Criteria = New CustomerOrderCriteria With {.Item = house, .RequestType = CustomerOrderCriteriaRequestTYpe.House}})
        Assert.False(criteria.Exception, criteria.ExceptionMessage)
        Assert.Equal("O-5001", Assert.Single(Assert.Single(Assert.Single(criteria.House).Resident).Order).ID)
        Dim lob As GetCustomerOrderCriteriaResponseHouseLOB = Assert.Single(Assert.Single(criteria.House).LOB)
        ' The three fields are compared as one array so that a single assertion reports all of
        ' them.
        Assert.Equal({"VID100", "Digital video", "Open"}, {lob.Code, lob.Description, lob.Status})
    End Sub

End Class
