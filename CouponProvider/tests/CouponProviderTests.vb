''' <summary>
''' The coupon provider's six jobs through the gateway's remoting URL, against the coupon service
''' stand-ins (stubs/Services/Coupons, data in App_Data/coupons.xml). The stand-ins count redemptions
''' per account, so each test redeems on an account of its own.
''' </summary>
Public Class CouponProviderTests

    ''' <summary>
    ''' xUnit builds a new instance of the test class for each test, so this field is resolved again
    ''' for every test.
    ''' </summary>
    Private ReadOnly Provider As ICouponProvider = Gateway.Provider(Of ICouponProvider)("CouponProvider")

    Private Shared Function NewAccount() As String
        ' The "N" format gives 32 hex digits with no hyphens, and the first 12 are kept. Every
        ' account is therefore "T" plus 12 hex characters, 13 characters long, and fresh for each
        ' call.
        Return "T" & Guid.NewGuid().ToString("N").Substring(0, 12)
    End Function

    ''' <summary>
    ''' Only AccountId and CouponId are set on the request, and every other request field keeps its
    ''' default.
    ''' </summary>
    Private Function Redeem(ByVal account As String, ByVal couponId As String) As CouponRedemptionResponse
        Return Provider.RedeemCoupon(New CouponRedemptionRequest With {.AccountId = account, .CouponId = couponId})
    End Function

    <Fact>
    Public Sub RedeemCoupon_RedeemsOnceThenRefuses()
        Dim account As String = NewAccount()
        Dim first As CouponRedemptionResponse = Redeem(account, "CPN1001")
        Assert.False(first.Exception, first.ExceptionMessage)
        Assert.Equal(5.99D, first.CouponRedemptionResult.AdjustmentAmount)
        Assert.NotEmpty(first.CouponRedemptionResult.ConfirmationNumber)

        ' A repeat redemption of the same coupon on the same account must fail as a business rule.
        ' The text is read from DraviVio_Friendly_Messages, and Assert.Contains on strings checks
        ' for a substring only.
        Dim second As CouponRedemptionResponse = Redeem(account, "CPN1001")
        Assert.True(second.Exception)
        Assert.Equal(ResultReturnCodeCoupon.m_BusinessRuleNotMet, second.Result.ReturnCode)
        Assert.Contains("already been redeemed", second.DraviVio_Friendly_Messages)
    End Sub

    <Fact>
    Public Sub RedeemGiftCard_SendsItToTheAddress()
        Dim address As New BLAddress With {.Street1 = "1 Main Street", .City = "Springfield", .State = "MO", .Zip = "65801"}
        ' The assertions below expect the response to echo back the street and zip that were sent
        ' in the request.
        Dim response As GiftCardRedemptionResponse = Provider.RedeemGiftCard(New GiftCardRedemptionRequest With {.AccountId = NewAccount(), .CouponId = "GC5001", .Address = address})
        Assert.False(response.Exception, response.ExceptionMessage)
        Assert.Equal(25D, response.GiftCardRedemptionResult.AdjustmentAmount)
        Assert.Equal("1 Main Street", response.Address.Street1)
        Assert.Equal("65801", response.Address.Zip)
    End Sub

    <Fact>
    Public Sub GiftCardLookup_TellsAGiftCardFromACoupon()
        ' Each lookup uses its own new account, and the answer depends only on which coupon ID is
        ' asked about.
        Dim giftCard As GiftCardLookupResponse = Provider.GiftCardLookup(New GiftCardLookupRequest With {.AccountId = NewAccount(), .CouponId = "GC5001"})
        Dim coupon As GiftCardLookupResponse = Provider.GiftCardLookup(New GiftCardLookupRequest With {.AccountId = NewAccount(), .CouponId = "CPN1001"})
        Assert.Equal("GiftCard", giftCard.CouponType)
        Assert.Equal("Coupon", coupon.CouponType)
    End Sub

    <Fact>
    Public Sub GetCouponStatus_ShowsTheRedemption()
        Dim account As String = NewAccount()
        Dim redeemed As CouponRedemptionResponse = Redeem(account, "CPN1001")
        ' The request type names these members accountId and couponID. The confirmation number
        ' must match the one the earlier redemption returned, which ties the two calls to the same
        ' record.
        Dim response As GetCouponStatusResponse = Provider.GetCouponStatus(New GetCouponStatusRequest With {.accountId = account, .couponID = "CPN1001"})
        Assert.False(response.Exception, response.ExceptionMessage)
        Assert.Equal(CouponStatus.Redeemed, response.CouponStatusResult.CouponStatus)
        Assert.Equal(account, response.CouponStatusResult.AccountId)
        Assert.Equal(redeemed.CouponRedemptionResult.ConfirmationNumber, response.CouponStatusResult.ConfirmationNumber)
    End Sub

    <Fact>
    Public Sub GetCustomerAddress_GivesServiceAndBillingAddress()
        ' A fixed account is used here instead of NewAccount, because the expected street values
        ' depend on that exact account.
        Dim response As GetCustomerAddressResponse = Provider.GetCustomerAddress(New GetCustomerAddressRequest With {.AccountId = "8155100010001234"})
        Assert.False(response.Exception, response.ExceptionMessage)
        Assert.Equal("12 Elm Street", response.ServiceAddress.Street1)
        Assert.Equal("PO Box 77", response.BillingAddress.Street1)
    End Sub

    <Fact>
    Public Sub GetCustomerRedemptionHistory_ListsTheAccountsRedemptions()
        Dim account As String = NewAccount()
        Redeem(account, "CPN1001")
        ' No Address is set on this gift card request, and its response is not checked; only the
        ' history below is asserted.
        Provider.RedeemGiftCard(New GiftCardRedemptionRequest With {.AccountId = account, .CouponId = "GC5001"})
        Dim response As GetCustomerRedemptionHistoryResponse = Provider.GetCustomerRedemptionHistory(New GetCustomerRedemptionHistoryRequest With {.accountId = account})
        Assert.False(response.Exception, response.ExceptionMessage)
        ' Assert.Equal compares the array and the sequence element by element, so the history must
        ' list the coupon before the gift card, in redemption order.
        Assert.Equal({"CPN1001", "GC5001"}, response.CouponRedemptionHistoryResult.Select(Function(h) h.CouponId))
    End Sub

    <Fact>
    Public Sub UnknownCoupon_IsAnsweredNoDataFound()
        ' The local variable's name hides the Redeem helper inside this method, so Me.Redeem is
        ' needed to reach the helper.
        Dim redeem As CouponRedemptionResponse = Me.Redeem(NewAccount(), "NOSUCHCOUPON")
        Assert.True(redeem.Exception)
        Assert.Equal(ResultReturnCodeCoupon.m_NoDataFound, redeem.Result.ReturnCode)

        ' For status, an unknown coupon must give the no-data code and a Nothing result. The
        ' Exception flag is not asserted here.
        Dim status As GetCouponStatusResponse = Provider.GetCouponStatus(New GetCouponStatusRequest With {.accountId = NewAccount(), .couponID = "NOSUCHCOUPON"})
        Assert.Equal(ResultReturnCodeCoupon.m_NoDataFound, status.Result.ReturnCode)
        Assert.Null(status.CouponStatusResult)
    End Sub

    <Fact>
    Public Sub ServiceErrorCode_IsReportedWithItsMessage()
        ' A Nothing account makes the service reject the request. The test expects the
        ' m_InvalidXml code, and the service's exact text must come through in
        ' ExceptionInfo.Message.
        Dim response As CouponRedemptionResponse = Redeem(Nothing, "CPN1001")
        Assert.True(response.Exception)
        Assert.Equal(ResultReturnCodeCoupon.m_InvalidXml, response.Result.ReturnCode)
        Assert.Equal("AccountId and CouponId are required", response.Result.ExceptionInfo.Message)
    End Sub
End Class
