Imports DraviVio.CommonEntities.Library
Imports DraviVio.CommonEntities.Library.EntityWELRAVIOServices
Imports Xunit

''' <summary>
''' The offers-and-ordering provider (IRalmeTec) through the gateway's remoting URL, against the
''' ordering service's stand-in (offers by zip: 10001 gets all plans and the bundle, 10002 only the
''' video plan and the bundle, 10003 and 10004 a bundle of their own each, 10005 only another MSO's
''' offers, 10006 a plan without a contract, other zips nothing) and
''' ErrorMappingProvider's error mapping.
''' </summary>
Public Class RalmeTecTests

    ''' <summary>
    ''' Resolved once, when the class is first used, and shared by every fact here, so all tests
    ''' call the same provider instance through the gateway.
    ''' </summary>
    Private Shared ReadOnly RalmeTec As IRalmeTec = Gateway.Provider(Of IRalmeTec)("RalmeTec")

    Private Shared Function QueryOffers(ByVal zip As String, Optional ByVal affiliate As Integer = 118700) As WELRAVIOQueryOffersResponse
        ' Only the zip varies in the address, so the zip alone decides which offers come back. The
        ' affiliate is 118700 unless a test passes another.
        Return CType(RalmeTec.QueryOffers(New WELRAVIOQueryOffersRequest(New Address("1 Main St", "", "New York", "NY", zip), Nothing, affiliate)), WELRAVIOQueryOffersResponse)
    End Function

    Private Shared Function SubmitOrder(ByVal offers As WELRAVIOQueryOffersResponse, ByVal ParamArray offerIDs As String()) As WELRAVIOSubmitOrderResponse
        ' A single customization object, choosing item 101 under customization 1101, is shared by
        ' every offer order built below; AnOrderIsConfirmedWithInstallWindowsAndLogged reads this
        ' pair back from the database.
        Dim premium As New CustomizationTypeOrder(New SelectionTypeOrder(New List(Of String) From {"101"}), "1101")
        ' Builds one offer order per ID, in the order given. SubmitOrder(offers, "100", "200")
        ' sends two offer orders, and the scheduling test indexes the returned confirmations in
        ' that order.
        Dim orders As List(Of OfferOrderTypeWELRAVIOOrder) = offerIDs.Select(Function(id) New OfferOrderTypeWELRAVIOOrder(New List(Of CustomizationTypeOrder) From {premium}, id)).ToList()
        ' The tracking and MSO IDs are copied from the query response, which ties the order to
        ' that query; the contact and address values are fixed test data.
        Return CType(RalmeTec.SubmitOrder(New WELRAVIOSubmitOrderRequest(orders, "Ann", "Lee", "2125550100", "2125550100",
            "ann@mail.example", "", Nothing, New Address("1 Main St", "", "New York", "NY", "10001"), "", offers.TrackingID, offers.MSOID, "1", 0, False, Nothing)), WELRAVIOSubmitOrderResponse)
    End Function


    Private Shared Function MailWith(ByVal text As String) As Boolean
        ' True if any file in the mail folder contains the text. Nothing here clears the folder,
        ' so a match can come from mail left by an earlier run; tests add run-specific text such
        ' as the tracking ID where that matters.
        Return IO.Directory.GetFiles(Gateway.MailFolder).Any(Function(f) IO.File.ReadAllText(f).Contains(text))
    End Function

    <Fact>
    Public Sub OffersForAnAddressGiveTheCatalogAndTheResubmitGivesItAgain()
        Dim offers As WELRAVIOQueryOffersResponse = QueryOffers("10001")
        Assert.False(offers.Exception, offers.ExceptionMessage)
        ' The keys are sorted before comparing, so the assertion doesn't depend on the
        ' dictionary's enumeration order.
        Assert.Equal({"100", "200", "300"}, offers.ProductCatalog.ServicePlans.Keys.OrderBy(Function(k) k))
        Assert.Equal(29.99D, offers.ProductCatalog.ServicePlans("200").Price)
        Assert.True(offers.ProductCatalog.ServicePlans("100").Features("1101").Choices.ContainsKey("99101"))
        Assert.Equal(3, offers.ProductCatalog.Bundles("400").ServicePlans.Count)
        Assert.Equal("DS1", offers.Discount.Single().DiscountID)
        Assert.Equal(2, offers.CustomerAuthFieldDefinition.NewCustomer(0).StandardAuth.Count)

        ' The resubmit reuses only the tracking and MSO IDs from the first response, so it checks
        ' that the catalog comes back again without the address.
        Dim again = CType(RalmeTec.QueryOffersResubmit(New WELRAVIOQueryOffersResubmitRequest(offers.TrackingID, offers.MSOID, Nothing, 118700)), WELRAVIOQueryOffersResubmitResponse)
        Assert.False(again.Exception, again.ExceptionMessage)
        Assert.True(again.ProductCatalog.Bundles.ContainsKey("400"))
        Assert.Equal(5, again.ItemsField.Count)
    End Sub

    <Fact>
    Public Sub AnAffiliatesQueryLeavesRennotorsBundleItsMarketingDetail()
        Dim content As IContentProvider = Gateway.Provider(Of IContentProvider)("ContentProvider")
        ' Adds marketing content for bundle 400 and keeps the returned content ID, which is used
        ' to find the version row to schedule.
        Dim id As Integer = CInt(content.AddContentAndContentVersion("offerdetail:body", 1, "400", 1, 0, 0, 0, Nothing, 0, 1, "Three services, one bill", "v1", Now))
        Try
            ' The schedule runs from yesterday to tomorrow, so the content is active whenever the
            ' test runs.
            content.AddSchedule(CInt(MariaDb.Scalar("SELECT VersionID FROM CONTENT.CONTENT_VERSION WHERE ContentID = @p0", id)), Date.Today.AddDays(-1), Date.Today.AddDays(1), 1, Now)
            ' A query under a different affiliate must still succeed before the default
            ' affiliate's query is checked for the marketing text.
            Assert.False(QueryOffers("10001", 300500).Exception)
            Assert.Equal("Three services, one bill", QueryOffers("10001").ProductCatalog.Bundles("400").MarketingDetail)
        Finally
            ' Deleting in Finally keeps this content from leaking into other tests even when an
            ' assertion fails.
            content.DeleteContent("offerdetail:body", 1, "400", 1, 0, 0, 0, 0)
        End Try
    End Sub

    <Fact>
    Public Sub AnOrderIsConfirmedWithInstallWindowsAndLogged()
        Dim offers As WELRAVIOQueryOffersResponse = QueryOffers("10001")
        Dim confirmation As ConfirmationType = SubmitOrder(offers, "100").Confirmation.Single()
        Assert.Equal("100", confirmation.OfferID)
        Assert.Equal(6, confirmation.InstallWindow.Count)
        ' Follows the order's rows from its tracking ID down to the stored item of customization
        ' 1101, which shows the choice sent by SubmitOrder was logged.
        Assert.Equal("101", MariaDb.Scalar("SELECT i.CHOICEID FROM `ORDER`.`ORDER` o JOIN `ORDER`.OFFERORDER f ON f.ORDER_TABLE_ID = o.ID " &
            "JOIN `ORDER`.CUSTOMIZATION c ON c.OFFERORDER_TABLE_ID = f.ID JOIN `ORDER`.ITEM i ON i.CUSTOMIZATION_TABLE_ID = c.ID WHERE o.TRACKINGID = @p0 AND c.CUSTOMIZATIONID = '1101'", offers.TrackingID))
    End Sub

    <Fact>
    Public Sub TheInstallIsScheduledInAnOfferedWindow()
        Dim offers As WELRAVIOQueryOffersResponse = QueryOffers("10001")
        Dim confirmation As ConfirmationType = SubmitOrder(offers, "100").Confirmation.Single()
        ' Index 1 rather than 0, so the assertion below shows that the chosen window is booked,
        ' not just the first one offered.
        Dim window As String = confirmation.InstallWindow(1).InstallWindowID
        Dim install As New OfferOrderTypeWELRAVIOScheduleInstall(New List(Of String) From {window}, New List(Of ItemsChoiceType) From {ItemsChoiceType.InstallWindowID}, "100", confirmation.OrderConfirmationID)
        Dim response = CType(RalmeTec.ScheduleInstall(New WELRAVIOScheduleInstallRequest(New List(Of OfferOrderTypeWELRAVIOScheduleInstall) From {install}, offers.TrackingID, offers.MSOID, "1")), WELRAVIOScheduleInstallResponse)
        Assert.False(response.Exception, response.ExceptionMessage)
        Assert.Equal(window, response.InstallWindowConfirmation.Single().InstallWindowID)
        Assert.Contains("13:00", response.InstallWindowConfirmation.Single().FollowUpMessage)
    End Sub

    <Fact>
    Public Sub AnOfferOrderWithNoInstallWindowIsNotBookedIntoTheWindowOfTheOneBefore()
        Dim offers As WELRAVIOQueryOffersResponse = QueryOffers("10001")
        Dim confirmations As List(Of ConfirmationType) = SubmitOrder(offers, "100", "200").Confirmation
        Dim withWindow As New OfferOrderTypeWELRAVIOScheduleInstall(New List(Of String) From {confirmations(0).InstallWindow(1).InstallWindowID}, New List(Of ItemsChoiceType) From {ItemsChoiceType.InstallWindowID}, "100", confirmations(0).OrderConfirmationID)
        ' This entry has neither items nor choice names. The expected failure names its
        ' confirmation ID, showing the entry is rejected rather than given the previous entry's
        ' window.
        Dim withoutWindow As New OfferOrderTypeWELRAVIOScheduleInstall(Nothing, Nothing, "200", confirmations(1).OrderConfirmationID)
        Dim response = CType(RalmeTec.ScheduleInstall(New WELRAVIOScheduleInstallRequest(New List(Of OfferOrderTypeWELRAVIOScheduleInstall) From {withWindow, withoutWindow}, offers.TrackingID, offers.MSOID, "1")), WELRAVIOScheduleInstallResponse)
        Assert.True(response.Exception)
        Assert.Contains("is not offered for order " & confirmations(1).OrderConfirmationID, response.ExceptionMessage)
    End Sub

    <Fact>
    Public Sub AnOrderIsCancelledOnce()
        Dim offers As WELRAVIOQueryOffersResponse = QueryOffers("10001")
        Dim confirmationID As String = SubmitOrder(offers, "200").Confirmation.Single().OrderConfirmationID
        Dim cancel As New WELRAVIOCancelOrderRequest(offers.TrackingID, offers.MSOID, "1", confirmationID, CancellationReasonEnumumeration.m_ChangedMind, "A1")
        Dim response = CType(RalmeTec.CancelOrder(cancel), WELRAVIOCancelOrderResponse)
        Assert.False(response.Exception, response.ExceptionMessage)
        Assert.Contains(confirmationID, response.CancelOrderConfirmation.FollowUpMessage)
        ' The identical request sent a second time must come back as an exception, so an order can
        ' be cancelled only once.
        Assert.True(CType(RalmeTec.CancelOrder(cancel), WELRAVIOCancelOrderResponse).Exception)
    End Sub

    <Fact>
    Public Sub ACustomerIsVerifiedByTheFieldsTheOffersAskFor()
        Dim offers As WELRAVIOQueryOffersResponse = QueryOffers("10001")
        Dim pin As New List(Of WELRAVIOAuthFieldInput) From {New WELRAVIOAuthFieldInput With {.ID = "PIN", .Value = "1234"}}
        ' Code 0 marks a verified customer; the PIN travels as an auth field with the ID PIN.
        Dim verified = CType(RalmeTec.Authenticate(New WELRAVIOAuthenticateRequest(offers.TrackingID, offers.MSOID, True, "Ann", "Lee", "", Nothing, Nothing, Nothing, "", "", "", "", pin)), WELRAVIOAuthenticateResponse)
        Assert.Equal(0, verified.AuthenticateResults.Code)
        ' The same request with no auth fields; the refusal text names the field that was asked
        ' for.
        Dim refused = CType(RalmeTec.Authenticate(New WELRAVIOAuthenticateRequest(offers.TrackingID, offers.MSOID, True, "Ann", "Lee", "", Nothing, Nothing, Nothing, "", "", "", "", Nothing)), WELRAVIOAuthenticateResponse)
        Assert.Contains("Account PIN", refused.AuthenticateResults.Value)
    End Sub

    <Fact>
    Public Sub TheUiRulesXmlComesFromTheSettings()
        Assert.Contains("<ChooseOptions>", CType(RalmeTec.GetChooseOptionsXml(), EntityUIRules).Data)
        Assert.Contains("<BuildYourOwn>", CType(RalmeTec.GetBuildYourOwnXml(), EntityUIRules).Data)
        Assert.Contains("<sp id=""100"" />", CType(RalmeTec.GetShowPriceList(), EntityUIRules).Data)
    End Sub

    <Fact>
    Public Sub AnAddressWithNoOffersGivesTheServiceCodeWhichIsStoredAndMailedAsUnknown()
        ' Zip 99999 gets no offers, so the query itself reports an exception.
        Dim offers As WELRAVIOQueryOffersResponse = QueryOffers("99999")
        Assert.True(offers.Exception)
        Assert.Contains("18001", offers.ExceptionMessage)
        ' At least one row rather than exactly one, because the mapping may already have been
        ' stored by an earlier run.
        Assert.True(CLng(MariaDb.Scalar("SELECT COUNT(*) FROM ADMIN.ERROR_CODE_MAPPING WHERE DATA_SOURCE_NAME = 'RALMETEC' AND DATA_SOURCE_ERROR_CODE = '18001'")) >= 1)
        Assert.True(MailWith("ERROR CODE: 18001"))
    End Sub

    <Fact>
    Public Sub AnOrderTheServiceRefusesGivesTheKnownCodesDisplayText()
        ' The order for plan 200 at zip 10002 is refused, and the response carries the display
        ' text mapped for the service's code rather than the raw message.
        Dim response As WELRAVIOSubmitOrderResponse = SubmitOrder(QueryOffers("10002"), "200")
        Assert.True(response.Exception)
        Assert.Equal("Sorry, part of your order is not available at your address.", response.DraviVio_Friendly_Messages)
    End Sub

    <Fact>
    Public Sub ABundleThatNamesAMissingPlanIsLeftOutAndReported()
        Dim offers As WELRAVIOQueryOffersResponse = QueryOffers("10002")
        Assert.True(offers.ProductCatalog.ServicePlans.ContainsKey("100"))
        Assert.Empty(offers.ProductCatalog.Bundles)
        ' The tracking ID in the expected text ties the mailed report to this query rather than to
        ' an earlier one.
        Assert.True(MailWith("does not exist in Bundle (400) for Affiliate (118700) with TrackingID (" & offers.TrackingID & ")"))
    End Sub

    <Fact>
    Public Sub ABundleWithNoHardwareOrDepositPriceIsOfferedWithNone()
        Dim offers As WELRAVIOQueryOffersResponse = QueryOffers("10004")
        Assert.False(offers.Exception, offers.ExceptionMessage)
        Assert.Equal(19.99D, offers.ProductCatalog.ServicePlans("310").Price)
        ' A bundle with no hardware price in the offer data comes out as 0D instead of failing the
        ' query.
        Assert.Equal(0D, offers.ProductCatalog.Bundles("420").HWPrice)
    End Sub

    <Fact>
    Public Sub ABundlesIncludedItemsAreAmongItsFeatures()
        Dim offers As WELRAVIOQueryOffersResponse = QueryOffers("10003")
        ' The included item 99411 has to appear under the bundle's Features with its name.
        Assert.Equal("Whole home DVR", offers.ProductCatalog.Bundles("410").Features("99411").Name)
    End Sub

    <Fact>
    Public Sub AnAddressServedOnlyByAnotherMsoGivesTheNoResultCode()
        Dim offers As WELRAVIOQueryOffersResponse = QueryOffers("10005")
        Assert.NotNull(offers)
        Assert.True(offers.Exception)
        ' The response object is still returned, with Exception set and this fixed message, rather
        ' than Nothing.
        Assert.Equal("No Response Received from QueryOffers call", offers.ExceptionMessage)
    End Sub

    <Fact>
    Public Sub APlanWithoutAContractIsInTheCatalog()
        Dim offers As WELRAVIOQueryOffersResponse = QueryOffers("10006")
        Assert.False(offers.Exception, offers.ExceptionMessage)
        ' A plan with no contract must still be priced in the catalog.
        Assert.Equal(14.99D, offers.ProductCatalog.ServicePlans("320").Price)
    End Sub

End Class
