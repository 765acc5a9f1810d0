' Account operations in this partial class call remote back-end services and turn their responses
' into the site's business objects: changing a webspace password, checking whether a telephone
' prefix is portable, and redeeming or looking up coupons and gift cards. Each public method
' builds a request, gets a .NET Remoting proxy from a URL held in application state, makes one
' call, and checks the response's Exception flag. On failure the methods store a display message
' in _LastCCOMDisplayFriendlyExceptionMessage, using the service's friendly text when there is
' some and a fixed apology otherwise. They then log the failure and either return a failure value
' or rethrow. The coupon methods share one proxy property and a set of overloaded ValidateResponse
' checks, which throw so that the message handling in each caller's Catch block runs.
Imports System.Collections.Generic
Imports System.Web
Imports DraviVio.CommonEntities.Library
Imports DraviVio.CommonEntities.Library.Enumerations
Imports DraviVio.CommonEntities.Library.ProvisioningServices
Imports DraviVio.CommonEntities.Library.EntityWorkOrderServices
Imports DraviVio.CommonEntities.Library.EntityEBSServices
Imports DraviVio.CommonEntities.Library.EntityMemberServices
Imports System.Linq

Partial Public Class BLAccountManager
    Inherits DraviVio.CommonEntities.Library.AccountClient

    'Declare an account object to keep it in scope for the class

#Region "ChangeWebSpaceAccountPassword"

    ''' <summary>
    ''' Returns True when the member service reports no exception. Returns False after setting the
    ''' display message, saving the session and logging. Any thrown exception is logged and
    ''' rethrown.
    ''' </summary>
    Public Overrides Function ChangeWebSpaceAccountPassword(ByVal trackingid As String, ByVal WebSpaceLogin As String, ByVal newWebSpacePassword As String, ByVal lProvisioningID As String) As Boolean

        Dim oParameters As New ChangeWebSpacePasswordRequest
        Dim oResponse As New TheCommonResponse
        Dim oProvider As IMemberServicesProvider

        Try


            ' Must run before the request is built, because the following lines read CSRLOGIN,
            ' CSRPASSWORD and account.
            Call PopulateLocalVariables(trackingid)
            'populate the fields for response and request
            oParameters.login = CSRLOGIN
            oParameters.password = CSRPASSWORD
            oParameters.provisionId = lProvisioningID
            oParameters.accountId = account.OSSProvidedAccountNumber
            oParameters.webspaceLogin = WebSpaceLogin
            oParameters.webspacePassword = newWebSpacePassword

            'Get Response
            oProvider = DirectCast(Activator.GetObject(GetType(IMemberServicesProvider), CStr(HttpContext.Current.Application("RemoteURL_MemberServicesProvider"))), IMemberServicesProvider)
            ' The proxy comes from the RemoteURL_MemberServicesProvider application entry and is
            ' resolved again on every call; nothing is cached between calls.
            oResponse = oProvider.ChangeWebSpacePassword(oParameters)

            If Not oResponse.Exception Then
                Return True
            Else
                Dim ComeResponse As Boolean = True
                ' Comparing True with the IsNot test is the same as testing that
                ' DraviVio_Friendly_Messages is not Nothing. An empty string still counts as a
                ' message here, unlike in the coupon methods, which use IsNullOrEmpty.
                If ComeResponse = (oResponse.DraviVio_Friendly_Messages IsNot Nothing) Then
                    _LastCCOMDisplayFriendlyExceptionMessage = oResponse.DraviVio_Friendly_Messages
                Else
                    _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to take your request at this time."
                End If
                ' Runs after the display message is set, so that the session entry is written with
                ' the failure already recorded.
                SetSession("AccountManager", ValuesForSetSession)
                Common.LogException(New Exception("Account Manager -Change Account Email Password failed as:" & oResponse.ExceptionMessage), ExceptionSeverity.Medium)
                Return False
            End If

        Catch ex As Exception
            ' The Finally block clears the request and response references whether the call
            ' returned, failed or threw.
            Common.LogException(ex, ExceptionSeverity.Medium)
            Throw ex
        Finally
            oParameters = Nothing
            oResponse = Nothing
        End Try

    End Function


#End Region

#Region "Common Methods"


    ''' <summary>
    ''' Returns the text of a TriState member rather than the enum: "True" or "False" when the
    ''' service answers, and "Unspecified" when it reports an exception or returns Nothing. Any
    ''' thrown error comes back as a new ApplicationException.
    ''' </summary>
    Public Overrides Function CheckTelephoneNumberPortability(ByVal trackingid As String, ByVal areaCode As String, ByVal prefixCode As String) As String
        Try
            Call PopulateLocalVariables(trackingid)
            Dim oProvider As IEBSServicesProvider = DirectCast(Activator.GetObject(GetType(IEBSServicesProvider), CStr(HttpContext.Current.Application("RemoteURL_EBSServicesProvider"))), IEBSServicesProvider)
            Dim oParms As New GetLerg6ByNpaNxxRequest
            ' Both codes must be numeric. For example, areaCode "212" and prefixCode "555" give
            ' NPA 212 and NXX 555, while "21A" throws a FormatException that the Catch below
            ' replaces.
            oParms.NPA = Convert.ToInt32(areaCode)
            oParms.NXX = Convert.ToInt32(prefixCode)
            Dim oResults As GetLerg6ByNpaNxxResponse = oProvider.GetLerg6ByNpaNxx(oParms)
            If (Not oResults Is Nothing) AndAlso Not oResults.Exception Then
                ' Only the first LERG item is checked, and the match ignores case, so "Y" and "y"
                ' both give True and any other value gives False. An empty LergItems array or a
                ' Nothing Portable value throws and ends in the Catch block.
                If oResults.LergItems(0).Portable.ToLower().Equals("y") Then
                    Return Enumerations.TriState.True.ToString()
                Else
                    Return Enumerations.TriState.False.ToString()
                End If
            Else
                Dim ComeResponse As Boolean = True
                ' The Nothing check comes first because this branch is also reached when the
                ' service returned no response at all.
                If oResults IsNot Nothing AndAlso ComeResponse = (oResults.DraviVio_Friendly_Messages IsNot Nothing) Then
                    _LastCCOMDisplayFriendlyExceptionMessage = oResults.DraviVio_Friendly_Messages
                Else
                    _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to take your request at this time."
                End If
                SetSession("AccountManager", ValuesForSetSession)
                Common.LogException(New ApplicationException("Account Manager -Check Telephone Number failed for:" & areaCode & "-" & prefixCode), ExceptionSeverity.Medium)
                Return Enumerations.TriState.Unspecified.ToString()
            End If
        Catch ex As Exception
            ' The caught exception itself is neither logged nor kept as an inner exception;
            ' callers and the log see only this fixed ApplicationException.
            Dim wsCheckPortabilityException As Exception = New ApplicationException("Account Manager -Check Telephone Number failed ")
            Common.LogException(wsCheckPortabilityException, ExceptionSeverity.Medium)
            Throw wsCheckPortabilityException
        End Try
    End Function

#End Region


#Region "Helper Methods"


#Region "Common methods"


    ''' <summary>
    ''' Compares street, apartment and zip, ignoring case, and returns True only when all three
    ''' match. Street1 is checked first, then the apartment, then the zip, and the first mismatch
    ''' returns False.
    ''' </summary>
    Private Function IsAddressSame(ByVal add As IAddress, ByVal street1 As String, ByVal apt As String, ByVal zip As String) As Boolean
        If String.Compare(add.Street1, street1, True) = 0 Then

            ' String.Compare ranks Nothing below an empty string, so the two extra clauses make a
            ' missing Street2 and a missing or empty apt count as equal. For example, Street2
            ' Nothing with apt "" matches through the second clause, and Street2 "" with apt
            ' Nothing matches through the third.
            If String.Compare(add.Street2, apt, True) = 0 _
                OrElse ((add.Street2 Is Nothing) And (apt Is Nothing OrElse apt.Equals(String.Empty))) _
                OrElse ((add.Street2 IsNot Nothing AndAlso add.Street2.Equals(String.Empty)) And (apt Is Nothing OrElse apt.Equals(String.Empty))) Then
                If String.Compare(add.Zip, zip, True) = 0 Then
                    Return True

                End If
            End If
        End If
        Return False
    End Function

#End Region


#End Region
#Region "Coupon Management"

    ''' <summary>
    ''' Each read creates a new Remoting proxy from the RemoteURL_CouponProvider application entry,
    ''' so callers copy it into a local variable once per call.
    ''' </summary>
    Private ReadOnly Property CouponProvider() As ICouponProvider
        Get
            Return DirectCast(Activator.GetObject(GetType(ICouponProvider), CStr(HttpContext.Current.Application("RemoteURL_CouponProvider"))), ICouponProvider)
        End Get
    End Property

    ''' <summary>
    ''' Sends the account and coupon to the coupon service and maps the redemption result into a
    ''' BLRedeemCoupon. Any failure sets the display message, is logged at High severity and is
    ''' rethrown, so callers get either a mapped result or an exception.
    ''' </summary>
    Public Overrides Function RedeemCoupon(ByVal accountNumber As String, ByVal couponId As String) As IRedeemCoupon
        ' Starting with a new object rather than Nothing means that, if the remote call itself
        ' throws, the Catch block sees an empty response and falls back to the fixed apology.
        Dim response As New CouponServices.CouponRedemptionResponse
        Dim redeemResponse As New BLRedeemCoupon
        Dim provider As ICouponProvider

        Try
            Dim request As New CouponServices.CouponRedemptionRequest
            With request
                .AccountId = accountNumber
                .CouponId = couponId
            End With

            provider = CouponProvider
            response = provider.RedeemCoupon(request)
            ' Throws when the response, its Result or its redemption result is missing, or when
            ' the Exception flag is set. That sends control to the Catch block, which picks the
            ' display message.
            Me.ValidateResponse(response)
            redeemResponse = Me.Map(response.CouponRedemptionResult)
        Catch ex As Exception
            If Not response Is Nothing AndAlso Not String.IsNullOrEmpty(response.DraviVio_Friendly_Messages) Then
                _LastCCOMDisplayFriendlyExceptionMessage = response.DraviVio_Friendly_Messages
            Else
                _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to take your request at this time."
            End If
            Common.LogException(ex, ExceptionSeverity.High)
            ' A bare Throw rethrows the original exception to the caller after the message is set
            ' and the error is logged.
            Throw
        Finally
            provider = Nothing
        End Try

        Return redeemResponse
    End Function

    ''' <summary>
    ''' Throws a plain Exception with no message. Callers rely on it only to jump into their Catch
    ''' block, where the friendly text is chosen from the response.
    ''' </summary>
    Private Sub ValidateResponse(ByVal response As CouponServices.CouponRedemptionResponse)
        If response Is Nothing OrElse response.Result Is Nothing Then
            Throw New Exception
        End If

        If response.Exception OrElse response.CouponRedemptionResult Is Nothing Then
            Throw New Exception()
        End If
    End Sub

    ''' <summary>
    ''' Works like RedeemCoupon but also sends a postal address. If the service returns an address,
    ''' that address replaces the one mapped from the result.
    ''' </summary>
    Public Overrides Function RedeemGiftCard(ByVal accountNumber As String, ByVal couponId As String, ByVal address As IAddress) As IRedeemCoupon
        Dim response As New CouponServices.GiftCardRedemptionResponse
        Dim redeemResponse As New BLRedeemCoupon
        Dim provider As ICouponProvider

        Try
            Dim request As New CouponServices.GiftCardRedemptionRequest
            With request
                .AccountId = accountNumber
                .CouponId = couponId
                .Address = address
            End With

            provider = CouponProvider
            response = provider.RedeemGiftCard(request)
            Me.ValidateResponse(response)
            redeemResponse = Me.Map(response.GiftCardRedemptionResult)
            ' Map runs first, so the service's returned address wins over whatever the mapping
            ' set; when the response has no address, the mapped value stays.
            If Not response.Address Is Nothing Then
                redeemResponse.Address = response.Address
            End If
        Catch ex As Exception
            If Not response Is Nothing AndAlso Not String.IsNullOrEmpty(response.DraviVio_Friendly_Messages) Then
                _LastCCOMDisplayFriendlyExceptionMessage = response.DraviVio_Friendly_Messages
            Else
                _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to take your request at this time."
            End If
            Common.LogException(ex, ExceptionSeverity.High)
            Throw
        Finally
            provider = Nothing
        End Try

        Return redeemResponse
    End Function

    Private Sub ValidateResponse(ByVal response As CouponServices.GiftCardRedemptionResponse)
        If response Is Nothing OrElse response.Result Is Nothing Then
            Throw New Exception
        End If

        If response.Exception OrElse response.GiftCardRedemptionResult Is Nothing Then
            Throw New Exception()
        End If
    End Sub

    ''' <summary>
    ''' Returns the billing address from the coupon service. The address may be Nothing, because
    ''' validation checks only Result and the Exception flag.
    ''' </summary>
    Public Overrides Function GetBillingAddress(ByVal accountNumber As String) As IAddress
        Dim response As New CouponServices.GetCustomerAddressResponse
        Dim provider As ICouponProvider

        Try
            Dim request As New CouponServices.GetCustomerAddressRequest
            With request
                .AccountId = accountNumber
            End With

            provider = CouponProvider
            response = provider.GetCustomerAddress(request)
            Me.ValidateResponse(response)
        Catch ex As Exception
            If Not response Is Nothing AndAlso Not String.IsNullOrEmpty(response.DraviVio_Friendly_Messages) Then
                _LastCCOMDisplayFriendlyExceptionMessage = response.DraviVio_Friendly_Messages
            Else
                _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to take your request at this time."
            End If
            Common.LogException(ex, ExceptionSeverity.High)
            Throw
        Finally
            provider = Nothing
        End Try

        ' Reached only when no exception was thrown, since the Catch block always rethrows.
        Return response.BillingAddress
    End Function

    ''' <summary>
    ''' Unlike the redemption checks, this one has no result payload to require, so a response with
    ''' a Nothing BillingAddress passes.
    ''' </summary>
    Private Sub ValidateResponse(ByVal response As CouponServices.GetCustomerAddressResponse)
        If response Is Nothing OrElse response.Result Is Nothing Then
            Throw New Exception
        End If

        If response.Exception Then
            Throw New Exception()
        End If
    End Sub

    ''' <summary>
    ''' Public entry that logs any exception from CouponStatus at High severity before rethrowing.
    ''' CouponStatus itself has already logged the same exception at Medium severity.
    ''' </summary>
    Public Overrides Function GetCouponStatus(ByVal accountNumber As String, ByVal couponId As String) As List(Of ICouponStatus)
        Try
            Return Me.CouponStatus(accountNumber, couponId)
        Catch ex As Exception
            Common.LogException(ex, ExceptionSeverity.High)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns a list with exactly one BLCouponStatus when the service answers with a result. It
    ''' returns Nothing when there is no response, when the Exception flag is set (after setting the
    ''' display message), or when the result is missing.
    ''' </summary>
    Private Function CouponStatus(ByVal accountNumber As String, ByVal couponid As String) As List(Of ICouponStatus)
        Dim provider As ICouponProvider
        Dim memberServicesProvider As CouponServices.GetCouponStatusRequest
        Dim response As CouponServices.GetCouponStatusResponse

        Try

            provider = CouponProvider

            memberServicesProvider = New CouponServices.GetCouponStatusRequest
            With memberServicesProvider
                .accountId = accountNumber
                .couponID = couponid
            End With


            response = provider.GetCouponStatus(memberServicesProvider)

            If (Not response Is Nothing) Then
                If (response.Exception) Then
                    If Not response.DraviVio_Friendly_Messages Is Nothing Then
                        _LastCCOMDisplayFriendlyExceptionMessage = response.DraviVio_Friendly_Messages
                    Else
                        _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to take your request at this time."
                    End If
                    ' This failure path neither logs nor saves the session; only the display
                    ' message records it, and the caller gets Nothing.
                    Return Nothing
                End If

                Dim listCouponStatus As New List(Of ICouponStatus)

                If (Not response.CouponStatusResult Is Nothing) Then
                    Dim statusItem As New BLCouponStatus

                    statusItem.AccountId = response.CouponStatusResult.AccountId
                    statusItem.CouponId = response.CouponStatusResult.CouponId
                    statusItem.CouponDescription = response.CouponStatusResult.CouponDescription
                    ' The service's enum is turned into numeric codes stored as text. For example,
                    ' Redeemed becomes "4" and Failed becomes "8".
                    Select Case response.CouponStatusResult.CouponStatus
                        Case CouponServices.CouponStatus.NewCoupon
                            statusItem.CouponStatus = "0"
                            Exit Select
                        Case CouponServices.CouponStatus.Sent
                            statusItem.CouponStatus = "1"
                            Exit Select
                        Case CouponServices.CouponStatus.Redeemed
                            statusItem.CouponStatus = "4"
                            Exit Select
                        Case CouponServices.CouponStatus.Failed
                            statusItem.CouponStatus = "8"
                            Exit Select
                        Case Else
                            ' Any other member falls back to its enum name as text, so callers can
                            ' receive either a numeric code or a name.
                            statusItem.CouponStatus = response.CouponStatusResult.CouponStatus.ToString()
                            Exit Select
                    End Select
                    statusItem.CouponOffer = response.CouponStatusResult.CouponOffer
                    statusItem.CouponStartDate = response.CouponStatusResult.CouponStartDate
                    statusItem.CouponEndDate = response.CouponStatusResult.CouponEndDate
                    statusItem.ActivationStartDate = response.CouponStatusResult.ActivationStartDate
                    statusItem.ActivationEndDate = response.CouponStatusResult.ActivationEndDate
                    statusItem.AllowedRedemptions = response.CouponStatusResult.AllowedRedemptions
                    statusItem.NumberOfOrderedEvents = response.CouponStatusResult.NumberOfOrderedEvents
                    statusItem.ExclusionType = response.CouponStatusResult.ExclusionType
                    statusItem.RedemptionDate = response.CouponStatusResult.RedemptionDate
                    statusItem.RedemptionChannel = response.CouponStatusResult.RedemptionChannel
                    statusItem.ConfirmationNumber = response.CouponStatusResult.ConfirmationNumber

                    statusItem.CSRID = response.CouponStatusResult.CSRID
                    statusItem.CSRLocation = response.CouponStatusResult.CSRLocation
                    statusItem.CSRRole = response.CouponStatusResult.CSRRole
                    statusItem.CSRFirstName = response.CouponStatusResult.CSRFirstName
                    statusItem.CSRLastName = response.CouponStatusResult.CSRLastName


                    ' The event and attempt lists stay Nothing when the service sends none, rather
                    ' than becoming empty lists.
                    If (Not response.CouponStatusResult.RedeemedEvents Is Nothing) Then
                        statusItem.RedeemedEvents = New List(Of ICouponRedeemedEvents)
                        For Each evt As CouponServices.RedeemedEventCouponStatus In response.CouponStatusResult.RedeemedEvents
                            Dim ev As New BLRedeemedEvents
                            ev.EventCode = evt.EventCode
                            ev.EventTitle = evt.EventTitle
                            ev.IsRedeemed = evt.IsRedeemed
                            statusItem.RedeemedEvents.Add(ev)
                        Next
                    End If

                    If (Not response.CouponStatusResult.RedemptionAttempts Is Nothing) Then
                        statusItem.RedemptionAttempts = New List(Of ICouponRedemptionAttempt)
                        For Each ra As CouponServices.RedemptionAttemptCouponStatus In response.CouponStatusResult.RedemptionAttempts
                            Dim at As New BLRedemptionAttempt
                            at.Channel = ra.Channel
                            at.InvalidMessage = ra.InvalidMessage
                            statusItem.RedemptionAttempts.Add(at)
                        Next
                    End If

                    listCouponStatus.Add(statusItem)
                    ' A single coupon lookup still returns a list, which keeps the shape the
                    ' overridden signature requires.
                    Return listCouponStatus

                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Common.LogException(ex, ExceptionSeverity.Medium)
            Throw ex
        Finally
            memberServicesProvider = Nothing
            response = Nothing
            provider = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Public entry that logs any exception from CustomerRedemptionHistory at High severity and
    ''' rethrows it; the private method has already logged it at Medium severity.
    ''' </summary>
    Public Overrides Function GetCustomerRedemptionHistory(ByVal accountNumber As String) As List(Of ICustomerRedemptionHistory)
        Try
            Return Me.CustomerRedemptionHistory(accountNumber)
        Catch ex As Exception
            Common.LogException(ex, ExceptionSeverity.High)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Whenever the service responds, this returns a list holding one BLCustomerRedemptionHistory
    ''' that collects every coupon entry. Unlike CouponStatus, it does not check the response's
    ''' Exception flag or set a display message.
    ''' </summary>
    Private Function CustomerRedemptionHistory(ByVal accountNumber As String) As List(Of ICustomerRedemptionHistory)


        Dim oProvider As ICouponProvider
        Dim request As CouponServices.GetCustomerRedemptionHistoryRequest
        Dim response As CouponServices.GetCustomerRedemptionHistoryResponse

        Try
            oProvider = Me.CouponProvider

            request = New CouponServices.GetCustomerRedemptionHistoryRequest
            With request
                .accountId = accountNumber
            End With

            Dim couponStatusList As New List(Of ICouponStatus)
            Dim listCustomerRedemptionHistory As New List(Of ICustomerRedemptionHistory)
            response = oProvider.GetCustomerRedemptionHistory(request)

            If (Not (response Is Nothing)) Then

                ' A single history object is created per response, and every coupon from the
                ' result array is collected under it.
                Dim redemptionHistory As New BLCustomerRedemptionHistory

                If (Not response.CouponRedemptionHistoryResult Is Nothing) Then
                    For Each ch As CouponServices.CustomerRedemptionHistoryResult In response.CouponRedemptionHistoryResult
                        Dim couponStatusCh As New BLCouponStatus

                        couponStatusCh.AccountId = ch.AccountId
                        couponStatusCh.CouponId = ch.CouponId
                        couponStatusCh.CouponDescription = ch.CouponDescription
                        ' Here the status is the enum name from ToString, not the numeric codes
                        ' that CouponStatus produces, so the two methods report status in
                        ' different forms.
                        couponStatusCh.CouponStatus = ch.CouponStatus.ToString()
                        couponStatusCh.CouponOffer = ch.CouponOffer
                        couponStatusCh.CouponStartDate = ch.CouponStartDate
                        couponStatusCh.CouponEndDate = ch.CouponEndDate
                        couponStatusCh.ActivationStartDate = ch.ActivationStartDate
                        couponStatusCh.ActivationEndDate = ch.ActivationEndDate
                        couponStatusCh.AllowedRedemptions = ch.AllowedRedemptions
                        couponStatusCh.NumberOfOrderedEvents = ch.NumberOfOrderedEvents
                        couponStatusCh.ExclusionType = ch.ExclusionType
                        couponStatusCh.RedemptionDate = ch.RedemptionDate
                        couponStatusCh.RedemptionChannel = ch.RedemptionChannel
                        couponStatusCh.ConfirmationNumber = ch.ConfirmationNumber

                        couponStatusCh.CSRID = ch.CSRID
                        couponStatusCh.CSRLocation = ch.CSRLocation
                        couponStatusCh.CSRRole = ch.CSRRole
                        couponStatusCh.CSRFirstName = ch.CSRFirstName
                        couponStatusCh.CSRLastName = ch.CSRLastName

                        If (Not ch.RedeemedEvents Is Nothing) Then
                            couponStatusCh.RedeemedEvents = New List(Of ICouponRedeemedEvents)
                            For Each evt As CouponServices.RedeemedEventCustomerRedemptionHistory In ch.RedeemedEvents
                                Dim ev As New BLRedeemedEvents
                                ev.EventCode = evt.EventCode
                                ev.EventTitle = evt.EventTitle
                                ev.IsRedeemed = evt.IsRedeemed
                                couponStatusCh.RedeemedEvents.Add(ev)
                            Next
                        End If

                        If (Not ch.RedemptionAttempts Is Nothing) Then
                            couponStatusCh.RedemptionAttempts = New List(Of ICouponRedemptionAttempt)
                            For Each ra As CouponServices.RedemptionAttemptCustomerRedemptionHistory In ch.RedemptionAttempts
                                Dim at As New BLRedemptionAttempt
                                at.Channel = ra.Channel
                                at.InvalidMessage = ra.InvalidMessage
                                couponStatusCh.RedemptionAttempts.Add(at)
                            Next
                        End If
                        couponStatusList.Add(couponStatusCh)
                    Next
                End If
                ' Assigned even when the result array is Nothing, so callers get an empty
                ' CouponStatus list rather than Nothing.
                redemptionHistory.CouponStatus = couponStatusList

                ' ReturnCode stays unset when the response has no Result.
                If (Not response.Result Is Nothing) Then
                    redemptionHistory.ReturnCode = response.Result.ReturnCode.ToString()
                End If
                ' The returned list always has one element whenever the service responded; Nothing
                ' is returned only when there was no response.
                listCustomerRedemptionHistory.Add(redemptionHistory)
                Return listCustomerRedemptionHistory
            Else
                Return Nothing
            End If

        Catch ex As Exception
            Common.LogException(ex, ExceptionSeverity.Medium)
            Throw ex
        Finally
            request = Nothing
            response = Nothing
            oProvider = Nothing
        End Try
    End Function

#End Region
End Class
