' Asks the coupon service whether a coupon on an account is a gift card, and converts coupon
' redemption results into business-layer objects. IsGiftCard builds a lookup request, sends it
' through CouponProvider and hands the response to ValidateResponse, which throws if the response
' or its Result is missing or the response flags an exception. On any failure, a user-facing
' message is stored in _LastCCOMDisplayFriendlyExceptionMessage, then the exception is logged and
' rethrown. Map copies redemption fields and redeemed events into a BLRedeemCoupon.
Imports System.Collections.Generic
Imports System.Web.Mail
Imports System.Web
Imports DraviVio.CommonEntities.Library

Partial Public Class BLAccountManager
    Inherits CommonEntities.Library.AccountClient

    Public Overrides Function IsGiftCard(accountNumber As String, couponId As String) As Boolean
        Dim search As ICouponProvider
        Dim result As New CouponServices.GiftCardLookupResponse()

        Try
            Dim params As New CouponServices.GiftCardLookupRequest()
            With params
                .AccountId = accountNumber
                .CouponId = couponId
            End With
            search = CouponProvider
            result = DirectCast(search.GiftCardLookup(params), CouponServices.GiftCardLookupResponse)
            ValidateResponse(result)

            ' The coupon type is trimmed and upper-cased, so " giftcard " matches; a Nothing
            ' CouponType throws and is handled by the Catch.
            Return result.CouponType.Trim.ToUpper = "GIFTCARD"
        Catch ex As Exception
            ' If GiftCardLookup itself throws, result is still the empty response created above,
            ' so the generic message is used; after a validation failure the service's own
            ' friendly message wins.
            If result IsNot Nothing AndAlso Not String.IsNullOrEmpty(result.DraviVio_Friendly_Messages) Then
                _LastCCOMDisplayFriendlyExceptionMessage = result.DraviVio_Friendly_Messages
            Else
                _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to take your request at this time."
            End If
            Common.LogException(ex, Enumerations.ExceptionSeverity.High)
            ' A bare Throw keeps the original stack trace for callers.
            Throw
        Finally
            search = Nothing
        End Try
    End Function

    Private Sub ValidateResponse(response As CouponServices.GiftCardLookupResponse)
        ' Both failure cases throw an Exception with no message, and IsGiftCard's Catch supplies
        ' the text shown to users.
        If response Is Nothing OrElse response.Result Is Nothing Then
            Throw New Exception()
        ElseIf response.Exception Then
            Throw New Exception()
        End If
    End Sub

    ''' <summary>
    ''' When result is Nothing this returns an empty BLRedeemCoupon rather than Nothing, and
    ''' RedeemedEvents is left unset unless the service sent a list.
    ''' </summary>
    Private Function Map(result As CouponServices.CouponRedemptionResult) As BLRedeemCoupon
        Dim blRedeemCoupon As New BLRedeemCoupon()

        If (result IsNot Nothing) Then
            With result
                blRedeemCoupon.AccountNumber = .AccountId
                blRedeemCoupon.CouponId = .CouponId
                blRedeemCoupon.RedemptionStatus = .RedemptionStatus
                blRedeemCoupon.CouponDescription = .CouponDescription
                blRedeemCoupon.AdjustmentAmount = .AdjustmentAmount
                blRedeemCoupon.RedemptionDate = .RedemptionDate
                blRedeemCoupon.ConfirmationNumber = .ConfirmationNumber
                blRedeemCoupon.ConfirmationMessage = .ConfirmationMessage
                blRedeemCoupon.ValidationErrorMessage = .ValidationFailureMessage

                If .RedeemedEvents IsNot Nothing Then
                    blRedeemCoupon.RedeemedEvents = New Generic.List(Of ICouponRedeemedEvents)
                    For Each meetupEvent As CouponServices.RedeemedEvent In .RedeemedEvents
                        Dim blMeetupEvent As New BLRedeemedEvents()
                        With meetupEvent
                            blMeetupEvent.EventCode = .EventCode
                            blMeetupEvent.EventTitle = .EventTitle
                            blMeetupEvent.IsRedeemed = .IsRedeemed
                        End With
                        blRedeemCoupon.RedeemedEvents.Add(blMeetupEvent)
                    Next
                End If
            End With
        End If

        Return blRedeemCoupon
    End Function

End Class
