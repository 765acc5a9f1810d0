Imports CouponProvider

''' <summary>
''' Stand-in for the coupon back office behind the three coupon services (RedemptionService,
''' CouponStatusService, RedemptionHistoryService) that CouponProvider calls. Coupons, gift cards
''' and account addresses come from App_Data/coupons.xml; redemptions are kept in memory while the
''' application runs, one allowed redemption count per account and coupon. The three proxies of CouponProvider
''' have their own Result, CouponStatusResult and RedeemedEvent types with the same member names, so
''' these are filled late bound.
''' </summary>
Namespace Coupons

    Public Class Redemption
        Public AccountId As String
        Public CouponId As String
        Public Channel As String
        Public RedemptionDate As Date
        Public ConfirmationNumber As String
    End Class

    Public Module CouponData

        Private ReadOnly Redemptions As New List(Of Redemption)

        Private Function Data() As XElement
            Return XElement.Load(System.Web.Hosting.HostingEnvironment.MapPath("~/App_Data/coupons.xml"))
        End Function

        Public Function FindCoupon(ByVal couponId As String) As XElement
            Return Data().<Coupon>.FirstOrDefault(Function(c) String.Equals(c.@Id, couponId, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Function FindAccount(ByVal accountNumber As String) As XElement
            Return Data().<Account>.FirstOrDefault(Function(a) a.@Number = accountNumber)
        End Function

        ''' <summary>The account's redemptions, of one coupon when couponId is given, oldest first.</summary>
        Public Function RedemptionsOf(ByVal accountId As String, Optional ByVal couponId As String = Nothing) As List(Of Redemption)
            SyncLock Redemptions
                Return Redemptions.FindAll(Function(r) r.AccountId = accountId AndAlso (couponId Is Nothing OrElse String.Equals(r.CouponId, couponId, StringComparison.OrdinalIgnoreCase)))
            End SyncLock
        End Function

        ''' <summary>Redeemed once the account has used the allowed redemptions; else by the dates, else as the data says.</summary>
        Public Function StatusOf(ByVal coupon As XElement, ByVal accountId As String) As WSRedemptionServiceStatus.CouponStatus
            If RedemptionsOf(accountId, coupon.@Id).Count >= CInt(coupon.@AllowedRedemptions) Then Return WSRedemptionServiceStatus.CouponStatus.Redeemed
            If Date.Today > CDate(coupon.Attribute("End")) Then Return WSRedemptionServiceStatus.CouponStatus.Expired
            If Date.Today < CDate(coupon.Attribute("ActivationStart")) Then Return WSRedemptionServiceStatus.CouponStatus.Future
            Return [Enum].Parse(GetType(WSRedemptionServiceStatus.CouponStatus), coupon.@Status)
        End Function

        ''' <summary>A Result of any of the three proxies; a request that lacks a required field is answered as InvalidXml with ExceptionInfo.</summary>
        Public Function NewResult(Of T As New)(ByVal code As WSRedemptionServiceRedeem.ResultReturnCode, ByVal description As String) As T
            Dim result As Object = New T
            result.ReturnCode = CInt(code)
            result.Type = If(code = WSRedemptionServiceRedeem.ResultReturnCode.Success, 0, 1)
            result.Description = description
            result.DateTime = Date.Now
            result.Source = "CouponRedemptionService"
            If code = WSRedemptionServiceRedeem.ResultReturnCode.InvalidXml Then
                result.ExceptionInfo = Activator.CreateInstance(GetType(T).GetProperty("ExceptionInfo").PropertyType)
                result.ExceptionInfo.Code = code.ToString()
                result.ExceptionInfo.Message = description
                result.ExceptionInfo.Type = "ValidationException"
            End If
            Return result
        End Function

        Public Function Events(Of TEvent As New)(ByVal coupon As XElement, ByVal redemption As Redemption) As TEvent()
            Dim list As New List(Of TEvent)
            For Each e As XElement In coupon.<Event>
                Dim ev As Object = New TEvent
                ev.EventCode = e.@Code
                ev.EventTitle = e.@Title
                ev.IsRedeemed = If(redemption Is Nothing, "N"c, "Y"c)
                If redemption IsNot Nothing Then ev.TransactionDate = redemption.RedemptionDate
                list.Add(ev)
            Next
            Return list.ToArray()
        End Function

        ''' <summary>
        ''' Redeems the request's coupon (kind Coupon or GiftCard) for its account and fills the
        ''' coupon or gift card redemption result; returns the service Result.
        ''' </summary>
        Public Function Redeem(ByVal request As WSRedemptionServiceRedeem.CouponRedemptionRequest, ByVal kind As String, ByVal result As Object) As WSRedemptionServiceRedeem.Result
            result.AccountId = request.AccountId
            result.CouponId = request.CouponId
            If String.IsNullOrEmpty(request.AccountId) OrElse String.IsNullOrEmpty(request.CouponId) Then
                Return NewResult(Of WSRedemptionServiceRedeem.Result)(WSRedemptionServiceRedeem.ResultReturnCode.InvalidXml, "AccountId and CouponId are required")
            End If
            Dim coupon As XElement = FindCoupon(request.CouponId)
            Dim failure As String = Nothing
            If coupon Is Nothing Then
                result.ValidationFailureMessage = "Coupon " & request.CouponId & " was not found."
                Return NewResult(Of WSRedemptionServiceRedeem.Result)(WSRedemptionServiceRedeem.ResultReturnCode.NoDataFound, result.ValidationFailureMessage)
            End If
            Dim redemption As New Redemption With {.AccountId = request.AccountId, .CouponId = coupon.@Id, .Channel = request.ChannelType.ToString(), .RedemptionDate = Date.Now}
            SyncLock Redemptions
                Dim status As WSRedemptionServiceStatus.CouponStatus = StatusOf(coupon, request.AccountId)
                If coupon.@Kind <> kind Then
                    failure = request.CouponId & " is a " & coupon.@Kind & ", not a " & kind & "."
                ElseIf status = WSRedemptionServiceStatus.CouponStatus.Redeemed Then
                    failure = request.CouponId & " has already been redeemed on account " & request.AccountId & "."
                ElseIf status <> WSRedemptionServiceStatus.CouponStatus.Active Then
                    failure = request.CouponId & " cannot be redeemed: it is " & status.ToString() & "."
                Else
                    redemption.ConfirmationNumber = "CN" & (Redemptions.Count + 1).ToString("000000")
                    Redemptions.Add(redemption)
                End If
            End SyncLock
            result.CouponDescription = coupon.@Description
            If failure IsNot Nothing Then
                result.ValidationFailureMessage = failure
                Return NewResult(Of WSRedemptionServiceRedeem.Result)(WSRedemptionServiceRedeem.ResultReturnCode.BusinessRuleNotMet, failure)
            End If
            result.AdjustmentAmount = CDec(coupon.Attribute("Offer"))
            result.RedemptionDate = redemption.RedemptionDate
            result.RedemptionStatus = "Y"c
            result.ConfirmationNumber = redemption.ConfirmationNumber
            result.ConfirmationMessage = coupon.@Description & " has been redeemed on account " & request.AccountId & "."
            result.RedeemedEvents = Events(Of WSRedemptionServiceRedeem.RedeemedEvent)(coupon, redemption)
            Return NewResult(Of WSRedemptionServiceRedeem.Result)(WSRedemptionServiceRedeem.ResultReturnCode.Success, "Redeemed")
        End Function

        ''' <summary>A CouponStatusResult of the status or history proxy: the coupon as the account sees it, with its latest redemption if any.</summary>
        Public Function StatusResult(Of TResult As New, TEvent As New)(ByVal coupon As XElement, ByVal accountId As String, ByVal redemption As Redemption) As TResult
            Dim result As Object = New TResult
            result.AssociatedAccountId = accountId
            result.CouponId = coupon.@Id
            result.CouponDescription = coupon.@Description
            result.CouponOffer = CDec(coupon.Attribute("Offer"))
            result.CouponStatus = CInt(StatusOf(coupon, accountId))
            result.CouponStartDate = CDate(coupon.Attribute("Start"))
            result.CouponEndDate = CDate(coupon.Attribute("End"))
            result.ActivationStartDate = CDate(coupon.Attribute("ActivationStart"))
            result.ActivationEndDate = CDate(coupon.Attribute("ActivationEnd"))
            result.AllowedRedemptions = CInt(coupon.Attribute("AllowedRedemptions"))
            result.ExclusionType = coupon.@ExclusionType
            result.RedeemedEvents = Events(Of TEvent)(coupon, redemption)
            If redemption IsNot Nothing Then
                result.RedeemedAccountId = redemption.AccountId
                result.RedemptionDate = redemption.RedemptionDate
                result.RedemptionChannel = redemption.Channel
                result.ConfirmationNumber = redemption.ConfirmationNumber
                result.IsSuccess = True
            End If
            Return result
        End Function
    End Module
End Namespace
