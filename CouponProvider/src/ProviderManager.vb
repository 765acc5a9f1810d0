' Adapts the site's coupon provider calls to three web service proxies: redeem, coupon status and
' redemption history. Each public method casts the incoming parameters to its own request type,
' builds a proxy request, calls the service, and copies the reply into a library response object.
' Redeem coupon, redeem gift card, customer address and gift card lookup share one redemption
' proxy, which is built lazily from HttpContext Application settings and cached in a field. Each
' of those four passes its reply through an IsValid overload, which sets Exception, maps Result
' through Map and may add friendly messages. Status and history build their own proxy on every
' call and check the reply inline. Every public method catches exceptions and reports them through
' the Exception, ExceptionMessage and ExceptionStackTrace fields of its response instead of
' throwing.
Imports System.Web
Imports DraviVio.CommonEntities.Library
Imports DraviVio.CommonEntities.Library.CouponServices
Imports ErrorMappingProvider

''' <summary>
''' Every public Overrides method takes a base-typed parameter and casts it to the request type it
''' expects. A wrong type throws InvalidCastException inside the method's Try block and comes back
''' as a response with Exception set, so it does not reach the caller.
''' </summary>
Public Class ProviderManager
    Inherits ICouponProvider
#Region "Private Variables"
    ''' <summary>
    ''' Created by the RedemptionService property and then reused by RedeemCoupon, RedeemGiftCard,
    ''' GetCustomerAddress and GiftCardLookup for the life of this instance. Its URL and credentials
    ''' are therefore read from Application settings only when the property first builds it.
    ''' </summary>
    Private wsRedeemCouponService As WSRedemptionServiceRedeem.RedemptionService
    ''' <summary>
    ''' Replaced with a newly configured proxy on each GetCouponStatus call. No other method reads
    ''' it.
    ''' </summary>
    Private wsCouponStatusService As WSRedemptionServiceStatus.CouponStatusService
    ''' <summary>
    ''' Replaced with a newly configured proxy on each GetCustomerRedemptionHistory call. No other
    ''' method reads it.
    ''' </summary>
    Private wsCustomerRedemptionHistoryService As WSRedemptionServiceHistory.RedemotionHistoryService
#End Region

#Region "Properties"
    ''' <summary>
    ''' Builds the redemption proxy on first use and returns the same instance on later calls. Its
    ''' settings come from HttpContext.Current.Application, so the first use has to happen during a
    ''' request. Outside a request HttpContext.Current is Nothing, the property throws, and the
    ''' caller's Catch block reports the error.
    ''' </summary>
    Private ReadOnly Property RedemptionService() As WSRedemptionServiceRedeem.RedemptionService
        Get
            If (wsRedeemCouponService Is Nothing) Then
                Dim context As HttpContext = HttpContext.Current
                ' A missing URL setting converts to Nothing, and New Uri then throws
                ' ArgumentNullException. A relative or malformed string throws UriFormatException.
                ' Both happen before the field is assigned, so the next call tries again from
                ' scratch.
                Dim url As Uri = New Uri(CType(context.Application("COUPONSERVICESPROVIDER_REDEEMWEBSERVICE.URL"), String))
                wsRedeemCouponService = New WSRedemptionServiceRedeem.RedemptionService()
                wsRedeemCouponService.Url = url.AbsoluteUri

                ' CType converts a missing setting (Nothing) to False, so with no flag configured
                ' the proxy gets no credentials. A string such as "True" converts normally, while
                ' a non-boolean string throws InvalidCastException.
                If CType(context.Application("COUPONSERVICESPROVIDER_REDEEMWEBSERVICE.AUTHENTICATIONREQUIRED"), Boolean) = True Then
                    ' When authentication is on, both the user and password settings must exist.
                    ' Calling ToString on a missing one throws NullReferenceException.
                    Dim user As New System.Net.NetworkCredential(context.Application("COUPONSERVICESPROVIDER_REDEEMWEBSERVICE.USER").ToString(), context.Application("COUPONSERVICESPROVIDER_REDEEMWEBSERVICE.PASSWORD").ToString(), "EXAMPLEDOM")
                    ' NetworkCredential.GetCredential returns the credential itself whatever URI
                    ' and scheme are passed.
                    wsRedeemCouponService.Credentials = user.GetCredential(url, "Basic")
                    ' Lets later requests to this URL send the Authorization header up front
                    ' instead of waiting for a 401 challenge each time.
                    wsRedeemCouponService.PreAuthenticate = True
                End If
            End If
            Return wsRedeemCouponService
        End Get
    End Property
#End Region

#Region "Methods"
    ''' <summary>
    ''' Sends one coupon redemption through the cached proxy. The redemption details are copied only
    ''' when IsValid accepts the reply. When obj is Nothing, every step is skipped and the response
    ''' is returned as it was created.
    ''' </summary>
    Public Overrides Function RedeemCoupon(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults
        Dim results As New CouponRedemptionResponse
        Try
            If Not obj Is Nothing Then
                ' Any other IProviderParameters implementation throws InvalidCastException here,
                ' which the Catch below reports.
                Dim request As CouponRedemptionRequest = CType(obj, CouponRedemptionRequest)
                Dim wsRequest As New WSRedemptionServiceRedeem.CouponRedemptionRequest
                With wsRequest
                    .AccountId = request.AccountId
                    .CouponId = request.CouponId
                    ' The channel is always DraviVio and CSR override is always "N" for
                    ' redemptions made from this site.
                    .ChannelType = WSRedemptionServiceRedeem.ChannelType.DraviVio
                    .CSROverrideFlag = "N"c
                End With
                ' If the proxy call throws, control goes to the Catch. In that case results
                ' carries ExceptionMessage and ExceptionStackTrace but no Result.
                Dim wsResponse As WSRedemptionServiceRedeem.CouponRedemptionResponse = Me.RedemptionService.RedeemCoupon(wsRequest)

                ' IsValid writes Exception, Result and any friendly messages onto this same
                ' results object. So even when it returns False, the caller still sees the
                ' service's return code whenever the reply had a Result.
                If IsValid(wsResponse, results) Then
                    ' On Success, IsValid does not check CouponRedemptionResult. If a Success
                    ' reply arrives without it, the first read below throws and the Catch turns
                    ' that into the Exception fields.
                    With wsResponse.CouponRedemptionResult
                        results.CouponRedemptionResult = New CouponRedemptionResult
                        results.CouponRedemptionResult.AccountId = .AccountId
                        results.CouponRedemptionResult.AdjustmentAmount = .AdjustmentAmount
                        results.CouponRedemptionResult.ConfirmationNumber = .ConfirmationNumber
                        results.CouponRedemptionResult.CouponId = .CouponId
                        results.CouponRedemptionResult.CSRID = .CSRID
                        results.CouponRedemptionResult.CSRRole = .CSRRole
                        results.CouponRedemptionResult.CSRLocation = .CSRLocation
                        results.CouponRedemptionResult.CSRFirstName = .CSRFirstName
                        results.CouponRedemptionResult.CSRLastName = .CSRLastName
                        results.CouponRedemptionResult.RedemptionDate = .RedemptionDate
                        results.CouponRedemptionResult.RedemptionStatus = .RedemptionStatus
                        results.CouponRedemptionResult.CouponDescription = .CouponDescription
                        results.CouponRedemptionResult.ConfirmationMessage = .ConfirmationMessage
                        results.CouponRedemptionResult.ValidationFailureMessage = .ValidationFailureMessage

                        ' A Nothing event list leaves RedeemedEvents unset, and an empty list
                        ' produces an empty array. Each proxy event becomes a new library
                        ' RedeemedEvent with the same three fields, and the order is kept.
                        If Not .RedeemedEvents Is Nothing Then
                            Dim redeemedEvents As New List(Of RedeemedEvent)
                            For Each i As WSRedemptionServiceRedeem.RedeemedEvent In .RedeemedEvents
                                Dim redeemedEvent As New CouponServices.RedeemedEvent
                                With i
                                    redeemedEvent.EventCode = .EventCode
                                    redeemedEvent.EventTitle = .EventTitle
                                    redeemedEvent.IsRedeemed = .IsRedeemed
                                End With
                                redeemedEvents.Add(redeemedEvent)
                            Next
                            ' ToArray copies the collected events; for example, two proxy events
                            ' give a two-element array with indexes 0 and 1.
                            results.CouponRedemptionResult.RedeemedEvents = redeemedEvents.ToArray
                        End If
                    End With
                End If
            End If
        Catch ex As Exception
            ' These fields go onto the same response object, so any Result or payload mapped
            ' before the throw stays in it alongside the exception details.
            results.Exception = True
            results.ExceptionMessage = ex.Message
            results.ExceptionStackTrace = ex.StackTrace
        End Try
        Return results
    End Function

    ''' <summary>
    ''' Decides whether a coupon redemption reply can be mapped. A reply that is Nothing, or has no
    ''' Result, gets Exception True and the generic no-data message, and returns False with Result
    ''' unset. Otherwise Result is mapped first. Any ReturnCode other than Success then gives
    ''' Exception True and False; Success gives Exception False and True.
    ''' </summary>
    Private Function IsValid(ByVal serviceResponse As WSRedemptionServiceRedeem.CouponRedemptionResponse, _
       ByRef response As CouponServices.CouponRedemptionResponse) As Boolean

        'Check for bad response
        If serviceResponse Is Nothing OrElse serviceResponse.Result Is Nothing Then
            Dim em As New ErrorMappingProvider.ProviderManager
            response.Exception = True
            response.DraviVio_Friendly_Messages = em.GetErrorMessageList("COUPONSERVICES", "X", _
                "Web service did not return any data")
            Return False
        End If

        ' The Result is mapped before the return code is tested, so a failed redemption still
        ' passes ReturnCode, Description and ExceptionInfo to the caller.
        response.Result = Map(serviceResponse.Result)
        If serviceResponse.Result.ReturnCode <> WSRedemptionServiceRedeem.ResultReturnCode.Success Then
            response.Exception = True
            With serviceResponse
                ' On a failure, the service's own ValidationFailureMessage is used when it is
                ' non-empty. Otherwise NoDataFound gets the generic mapped message, and any other
                ' failure code leaves the friendly messages untouched. For example, a non-Success
                ' code other than NoDataFound with an empty validation message sets only Exception
                ' and Result.
                If Not .CouponRedemptionResult Is Nothing AndAlso Not String.IsNullOrEmpty(.CouponRedemptionResult.ValidationFailureMessage) Then
                    response.DraviVio_Friendly_Messages = .CouponRedemptionResult.ValidationFailureMessage
                ElseIf .Result.ReturnCode = WSRedemptionServiceRedeem.ResultReturnCode.NoDataFound Then
                    Dim em As New ErrorMappingProvider.ProviderManager
                    response.DraviVio_Friendly_Messages = em.GetErrorMessageList("COUPONSERVICES", "X", _
                        "Web service did not return any data")
                End If
            End With
            Return False
        Else
            ' Every path past the null check writes Exception, so the caller can rely on it after
            ' IsValid returns.
            response.Exception = False
            Return True
        End If
    End Function

    ''' <summary>
    ''' Follows the same flow as RedeemCoupon, but uses the gift card request and reply types, and
    ''' carries a mailing address both in the request and in the result.
    ''' </summary>
    Public Overrides Function RedeemGiftCard(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults
        Dim results As New GiftCardRedemptionResponse
        Try
            If Not obj Is Nothing Then
                Dim request As GiftCardRedemptionRequest = CType(obj, GiftCardRedemptionRequest)
                Dim wsRequest As New WSRedemptionServiceRedeem.GiftCardRedemptionRequest
                With wsRequest
                    .AccountId = request.AccountId
                    .CouponId = request.CouponId
                    .ChannelType = WSRedemptionServiceRedeem.ChannelType.DraviVio
                    .CSROverrideFlag = "N"c

                    ' When the request has no address, the five address fields keep their proxy
                    ' defaults and the request is still sent.
                    If Not request.Address Is Nothing Then
                        .AddressLine1 = request.Address.Street1
                        .AddressLine2 = request.Address.Street2
                        .City = request.Address.City
                        .State = request.Address.State
                        .Zipcode = request.Address.Zip
                    End If
                End With
                ' Uses the same cached redemption proxy as RedeemCoupon, so both calls share one
                ' URL and one set of credentials.
                Dim wsResponse As WSRedemptionServiceRedeem.GiftCardRedemptionResponse = Me.RedemptionService.RedeemGiftCard(wsRequest)

                ' The compiler picks the gift card overload of IsValid from the declared type of
                ' wsResponse.
                If IsValid(wsResponse, results) Then
                    ' The reply's GiftcardRedemptionResult is copied into a
                    ' CouponRedemptionResult, so coupon and gift card redemptions share one result
                    ' shape. The address goes separately into results.Address. If a Success reply
                    ' has no payload, the first read throws here, just as in RedeemCoupon.
                    With wsResponse.GiftcardRedemptionResult
                        results.GiftCardRedemptionResult = New CouponRedemptionResult
                        results.GiftCardRedemptionResult.AccountId = .AccountId
                        results.GiftCardRedemptionResult.AdjustmentAmount = .AdjustmentAmount
                        results.GiftCardRedemptionResult.ConfirmationNumber = .ConfirmationNumber
                        results.GiftCardRedemptionResult.CouponId = .CouponId
                        results.GiftCardRedemptionResult.CSRID = .CSRID
                        results.GiftCardRedemptionResult.CSRRole = .CSRRole
                        results.GiftCardRedemptionResult.CSRLocation = .CSRLocation
                        results.GiftCardRedemptionResult.CSRFirstName = .CSRFirstName
                        results.GiftCardRedemptionResult.CSRLastName = .CSRLastName
                        results.GiftCardRedemptionResult.RedemptionDate = .RedemptionDate
                        results.GiftCardRedemptionResult.RedemptionStatus = .RedemptionStatus
                        results.GiftCardRedemptionResult.CouponDescription = .CouponDescription
                        results.GiftCardRedemptionResult.ConfirmationMessage = .ConfirmationMessage
                        results.GiftCardRedemptionResult.ValidationFailureMessage = .ValidationFailureMessage
                        ' On success the address object is always created, even if every address
                        ' field from the service is empty.
                        results.Address = New BLAddress
                        results.Address.Street1 = .Address1
                        results.Address.Street2 = .Address2
                        results.Address.City = .City
                        results.Address.State = .State
                        results.Address.Zip = .Zipcode

                        ' Events are copied the same way as in RedeemCoupon: a Nothing list leaves
                        ' RedeemedEvents unset and an empty list produces an empty array.
                        If Not .RedeemedEvents Is Nothing Then
                            Dim redeemedEvents As New List(Of RedeemedEvent)
                            For Each i As WSRedemptionServiceRedeem.RedeemedEvent In .RedeemedEvents
                                Dim redeemedEvent As New CouponServices.RedeemedEvent
                                With i
                                    redeemedEvent.EventCode = .EventCode
                                    redeemedEvent.EventTitle = .EventTitle
                                    redeemedEvent.IsRedeemed = .IsRedeemed
                                End With
                                redeemedEvents.Add(redeemedEvent)
                            Next
                            results.GiftCardRedemptionResult.RedeemedEvents = redeemedEvents.ToArray
                        End If
                    End With
                End If
            End If
        Catch ex As Exception
            results.Exception = True
            results.ExceptionMessage = ex.Message
            results.ExceptionStackTrace = ex.StackTrace
        End Try
        Return results
    End Function

    ''' <summary>
    ''' Applies the same rules as the coupon overload of IsValid, but takes the preferred failure
    ''' text from GiftcardRedemptionResult.ValidationFailureMessage.
    ''' </summary>
    Private Function IsValid(ByVal serviceResponse As WSRedemptionServiceRedeem.GiftCardRedemptionResponse, _
       ByRef response As CouponServices.GiftCardRedemptionResponse) As Boolean

        'Check for bad response
        If serviceResponse Is Nothing OrElse serviceResponse.Result Is Nothing Then
            Dim em As New ErrorMappingProvider.ProviderManager
            response.Exception = True
            response.DraviVio_Friendly_Messages = em.GetErrorMessageList("COUPONSERVICES", "X", _
                "Web service did not return any data")
            Return False
        End If

        ' As in the coupon overload, the Result is mapped before the return code is checked, so
        ' failure details reach the caller.
        response.Result = Map(serviceResponse.Result)
        If serviceResponse.Result.ReturnCode <> WSRedemptionServiceRedeem.ResultReturnCode.Success Then
            response.Exception = True
            With serviceResponse
                ' A non-empty validation message wins. Otherwise only NoDataFound gets the generic
                ' message, and other failure codes leave the friendly messages unset.
                If Not .GiftcardRedemptionResult Is Nothing AndAlso Not String.IsNullOrEmpty(.GiftcardRedemptionResult.ValidationFailureMessage) Then
                    response.DraviVio_Friendly_Messages = .GiftcardRedemptionResult.ValidationFailureMessage
                ElseIf .Result.ReturnCode = WSRedemptionServiceRedeem.ResultReturnCode.NoDataFound Then
                    Dim em As New ErrorMappingProvider.ProviderManager
                    response.DraviVio_Friendly_Messages = em.GetErrorMessageList("COUPONSERVICES", "X", _
                        "Web service did not return any data")
                End If
            End With
            Return False
        Else
            response.Exception = False
            Return True
        End If
    End Function

    ''' <summary>
    ''' Unlike the redeem calls, this builds a new status proxy from the Application settings on
    ''' every call. It sets results.Exception only for a missing reply or Result and in the Catch, so
    ''' a failure code from the service is reported through DraviVio_Friendly_Messages and Result,
    ''' not through the Exception flag.
    ''' </summary>
    Public Overrides Function GetCouponStatus(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults
        ' These are created before the Try block. The initial wsResponse instance is only kept
        ' when obj is Nothing; otherwise the service call replaces it.
        Dim wsRequest As New WSRedemptionServiceStatus.CouponStatusRequest
        Dim wsResponse As New WSRedemptionServiceStatus.CouponStatusResponse
        Dim results As New CouponServices.GetCouponStatusResponse
        Try

            If Not obj Is Nothing Then
                ' A Nothing accountId or couponID leaves the matching request field at its
                ' default. ChannelType is set in every case.
                With CType(obj, CouponServices.GetCouponStatusRequest)
                    If Not .accountId Is Nothing Then
                        wsRequest.AccountId = .accountId
                    End If
                    If Not .couponID Is Nothing Then
                        wsRequest.CouponId = .couponID
                    End If
                    wsRequest.ChannelType = WSRedemptionServiceStatus.ChannelType.DraviVio
                End With

                ' The settings are read again on each call, so a change to the Application values
                ' takes effect on the next status call. The cached redemption proxy, by contrast,
                ' keeps its first settings.
                Dim context As HttpContext = HttpContext.Current
                Dim url As Uri = New Uri(CType(context.Application("COUPONSERVICESPROVIDER_COUPONSTATUSWEBSERVICE.URL"), String))
                wsCouponStatusService = New WSRedemptionServiceStatus.CouponStatusService()
                wsCouponStatusService.Url = url.AbsoluteUri

                ' Uses the same conversion rules as the redemption property: a missing flag means
                ' no credentials, and missing user or password settings throw when the flag is
                ' True.
                If CType(context.Application("COUPONSERVICESPROVIDER_COUPONSTATUSWEBSERVICE.AUTHENTICATIONREQUIRED"), Boolean) = True Then
                    Dim user As New System.Net.NetworkCredential(context.Application("COUPONSERVICESPROVIDER_COUPONSTATUSWEBSERVICE.USER").ToString(), context.Application("COUPONSERVICESPROVIDER_COUPONSTATUSWEBSERVICE.PASSWORD").ToString(), "EXAMPLEDOM")
                    wsCouponStatusService.Credentials = user.GetCredential(url, "Basic")
                    wsCouponStatusService.PreAuthenticate = True
                End If

                ' A transport failure, or a missing Application setting above, ends up in the
                ' Catch at the bottom of the method.
                wsResponse = wsCouponStatusService.GetCouponStatus(wsRequest)

                'Chedck for bad response...
                If wsResponse Is Nothing Then
                    Dim em As New ErrorMappingProvider.ProviderManager
                    results.DraviVio_Friendly_Messages = em.GetErrorMessageList("COUPONSERVICES", "X", _
                     "Web service did not return any data")
                    results.Exception = True
                    Return results
                End If
                ' A reply without a Result is rejected as well, even if it carries a
                ' CouponStatusResult.
                If wsResponse.Result Is Nothing Then
                    Dim em As New ErrorMappingProvider.ProviderManager
                    results.DraviVio_Friendly_Messages = em.GetErrorMessageList("COUPONSERVICES", "X", _
                     "Web service did not return any data")
                    results.Exception = True
                    Return results
                End If
                ' Only codes other than Success, BusinessRuleNotMet and NoDataFound get a friendly
                ' message. The lookup uses the code's enum member name as both the key and the
                ' fallback text. Exception is not set here, so for example an unlisted failure
                ' code returns with friendly messages and Result but with Exception still False.
                If wsResponse.Result.ReturnCode <> WSRedemptionServiceStatus.ResultReturnCode.Success And wsResponse.Result.ReturnCode <> WSRedemptionServiceStatus.ResultReturnCode.BusinessRuleNotMet _
                    And wsResponse.Result.ReturnCode <> WSRedemptionServiceStatus.ResultReturnCode.NoDataFound Then
                    Dim em As New ErrorMappingProvider.ProviderManager
                    results.DraviVio_Friendly_Messages = em.GetErrorMessageList("COUPONSERVICES", wsResponse.Result.ReturnCode.ToString, wsResponse.Result.ReturnCode.ToString)
                End If

                ' The payload is copied whenever it is present, whatever the return code. So a
                ' BusinessRuleNotMet reply can return with its BusinessRule entries filled in.
                If Not wsResponse.CouponStatusResult Is Nothing Then
                    results.CouponStatusResult = New CouponServices.CouponStatusResult
                    ' The library AccountId is filled from the service's RedeemedAccountId, not
                    ' from the account that was sent in the request.
                    results.CouponStatusResult.AccountId = wsResponse.CouponStatusResult.RedeemedAccountId
                    results.CouponStatusResult.CouponId = wsResponse.CouponStatusResult.CouponId
                    results.CouponStatusResult.CouponDescription = wsResponse.CouponStatusResult.CouponDescription
                    results.CouponStatusResult.CouponOffer = wsResponse.CouponStatusResult.CouponOffer
                    Select Case wsResponse.CouponStatusResult.CouponStatus
                        Case WSRedemptionServiceStatus.CouponStatus.Expired
                            results.CouponStatusResult.CouponStatus = CouponServices.CouponStatus.Expired
                        Case WSRedemptionServiceStatus.CouponStatus.Active
                            results.CouponStatusResult.CouponStatus = CouponServices.CouponStatus.Active
                        Case WSRedemptionServiceStatus.CouponStatus.Inactive
                            results.CouponStatusResult.CouponStatus = CouponServices.CouponStatus.Inactive
                        Case WSRedemptionServiceStatus.CouponStatus.Future
                            results.CouponStatusResult.CouponStatus = CouponServices.CouponStatus.ActivatesInTheFuture
                        Case Else
                            results.CouponStatusResult.CouponStatus = wsResponse.CouponStatusResult.CouponStatus
                    End Select
                    results.CouponStatusResult.CouponStatus = wsResponse.CouponStatusResult.CouponStatus
                    ' The start, end, activation and redemption dates are copied directly, with no
                    ' conversion.
                    results.CouponStatusResult.CouponStartDate = wsResponse.CouponStatusResult.CouponStartDate
                    results.CouponStatusResult.CouponEndDate = wsResponse.CouponStatusResult.CouponEndDate
                    results.CouponStatusResult.ActivationStartDate = wsResponse.CouponStatusResult.ActivationStartDate
                    results.CouponStatusResult.ActivationEndDate = wsResponse.CouponStatusResult.ActivationEndDate
                    results.CouponStatusResult.AllowedRedemptions = wsResponse.CouponStatusResult.AllowedRedemptions
                    results.CouponStatusResult.NumberOfOrderedEvents = wsResponse.CouponStatusResult.NumberOfOrderedEvents
                    results.CouponStatusResult.ExclusionType = wsResponse.CouponStatusResult.ExclusionType
                    results.CouponStatusResult.RedemptionDate = wsResponse.CouponStatusResult.RedemptionDate
                    results.CouponStatusResult.RedemptionChannel = wsResponse.CouponStatusResult.RedemptionChannel
                    results.CouponStatusResult.ConfirmationNumber = wsResponse.CouponStatusResult.ConfirmationNumber
                    results.CouponStatusResult.CSRLocation = wsResponse.CouponStatusResult.CSRLocation
                    results.CouponStatusResult.CSRRole = wsResponse.CouponStatusResult.CSRRole
                    results.CouponStatusResult.CSRFirstName = wsResponse.CouponStatusResult.CSRFirstName
                    results.CouponStatusResult.CSRLastName = wsResponse.CouponStatusResult.CSRLastName

                    If Not wsResponse.CouponStatusResult.RedeemedEvents Is Nothing Then
                        ' ReDim takes an upper bound, not a count. Three proxy events give
                        ' GetUpperBound(0) = 2 and a three-element array with indexes 0 to 2. An
                        ' empty proxy array gives -1, which produces an empty array and no passes
                        ' through the loop.
                        ReDim results.CouponStatusResult.RedeemedEvents(wsResponse.CouponStatusResult.RedeemedEvents.GetUpperBound(0))
                        For X As Integer = 0 To wsResponse.CouponStatusResult.RedeemedEvents.GetUpperBound(0)
                            results.CouponStatusResult.RedeemedEvents(X) = New CouponServices.RedeemedEventCouponStatus
                            results.CouponStatusResult.RedeemedEvents(X).EventCode = wsResponse.CouponStatusResult.RedeemedEvents(X).EventCode
                            results.CouponStatusResult.RedeemedEvents(X).EventTitle = wsResponse.CouponStatusResult.RedeemedEvents(X).EventTitle
                            results.CouponStatusResult.RedeemedEvents(X).IsRedeemed = wsResponse.CouponStatusResult.RedeemedEvents(X).IsRedeemed
                        Next
                    End If
                    If Not wsResponse.CouponStatusResult.BusinessRule Is Nothing Then
                        ' Business rules are sized and copied the same way, with one new
                        ' BusinessRuleCouponStatus per element.
                        ReDim results.CouponStatusResult.BusinessRule(wsResponse.CouponStatusResult.BusinessRule.GetUpperBound(0))
                        For X As Integer = 0 To wsResponse.CouponStatusResult.BusinessRule.GetUpperBound(0)
                            results.CouponStatusResult.BusinessRule(X) = New CouponServices.BusinessRuleCouponStatus
                            results.CouponStatusResult.BusinessRule(X).RuleID = wsResponse.CouponStatusResult.BusinessRule(X).RuleID
                            results.CouponStatusResult.BusinessRule(X).RuleDescription = wsResponse.CouponStatusResult.BusinessRule(X).RuleDescription
                        Next
                    End If
                    ' Redemption attempts follow the same pattern, copying the channel and the
                    ' invalid-message text for each attempt.
                    If Not wsResponse.CouponStatusResult.RedemptionAttempts Is Nothing Then
                        ReDim results.CouponStatusResult.RedemptionAttempts(wsResponse.CouponStatusResult.RedemptionAttempts.GetUpperBound(0))
                        For X As Integer = 0 To wsResponse.CouponStatusResult.RedemptionAttempts.GetUpperBound(0)
                            results.CouponStatusResult.RedemptionAttempts(X) = New CouponServices.RedemptionAttemptCouponStatus
                            results.CouponStatusResult.RedemptionAttempts(X).Channel = wsResponse.CouponStatusResult.RedemptionAttempts(X).Channel
                            results.CouponStatusResult.RedemptionAttempts(X).InvalidMessage = wsResponse.CouponStatusResult.RedemptionAttempts(X).InvalidMessage
                        Next
                    End If
                End If
                ' This test is always true here, because the check above returns when Result is
                ' Nothing. Unlike Map, this inline copy also carries over StatusMessages.
                If Not wsResponse.Result Is Nothing Then
                    results.Result = New CouponServices.ResultCoupon
                    results.Result.DateTime = wsResponse.Result.DateTime
                    results.Result.Description = wsResponse.Result.Description
                    If Not wsResponse.Result.ExceptionInfo Is Nothing Then
                        results.Result.ExceptionInfo = New CouponServices.ResultExceptionInfoCoupon
                        results.Result.ExceptionInfo.Code = wsResponse.Result.ExceptionInfo.Code
                        results.Result.ExceptionInfo.Message = wsResponse.Result.ExceptionInfo.Message
                        results.Result.ExceptionInfo.StackTrace = wsResponse.Result.ExceptionInfo.StackTrace
                        results.Result.ExceptionInfo.Type = wsResponse.Result.ExceptionInfo.Type
                    End If
                    results.Result.ReferenceCode = wsResponse.Result.ReferenceCode
                    results.Result.ReturnCode = wsResponse.Result.ReturnCode
                    results.Result.Server = wsResponse.Result.Server
                    results.Result.Source = wsResponse.Result.Source
                    If Not wsResponse.Result.StatusMessages Is Nothing Then
                        ' Status messages are sized from their upper bound, so an empty proxy
                        ' array produces an empty library array.
                        ReDim results.Result.StatusMessages(wsResponse.Result.StatusMessages.GetUpperBound(0))
                        For X As Integer = 0 To wsResponse.Result.StatusMessages.GetUpperBound(0)
                            results.Result.StatusMessages(X) = New CouponServices.CsgStatusMessageCoupon
                            results.Result.StatusMessages(X).Code = wsResponse.Result.StatusMessages(X).Code
                            results.Result.StatusMessages(X).Message = wsResponse.Result.StatusMessages(X).Message
                        Next
                    End If
                    results.Result.Type = wsResponse.Result.Type
                End If
            End If
        Catch ex As Exception
            ' Any exception, including a bad cast or a missing Application setting, is reported
            ' through these three fields. Anything already mapped stays in results.
            results.Exception = True
            results.ExceptionMessage = ex.Message
            results.ExceptionStackTrace = ex.StackTrace
        Finally
        End Try
        Return results
    End Function

    ''' <summary>
    ''' Looks up a customer's addresses through the cached redemption proxy. When the reply is
    ''' valid, it copies the account number and up to two addresses. A Nothing obj returns the new
    ''' response untouched.
    ''' </summary>
    Public Overrides Function GetCustomerAddress(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults
        Dim results As New GetCustomerAddressResponse
        Try
            If Not obj Is Nothing Then
                Dim request As GetCustomerAddressRequest = CType(obj, GetCustomerAddressRequest)
                Dim wsRequest As New WSRedemptionServiceRedeem.CustomerAddressRequest
                With wsRequest
                    ' The library's AccountId goes into the proxy field AccountNumber.
                    .AccountNumber = request.AccountId
                End With
                Dim wsResponse As WSRedemptionServiceRedeem.CustomerAddressResponse = Me.RedemptionService.GetCustomerAddress(wsRequest)

                If IsValid(wsResponse, results) Then
                    ' IsValid has already confirmed that CustomerAddressResult and
                    ' CustomerAddresses are not Nothing, so this With block can read them
                    ' directly.
                    With wsResponse.CustomerAddressResult.CustomerAddresses
                        results.AccountId = .AccountNumber

                        If Not String.IsNullOrEmpty(.ServiceAddressLine1) AndAlso _
                           Not String.IsNullOrEmpty(.ServiceCity) AndAlso _
                           Not String.IsNullOrEmpty(.ServiceState) AndAlso _
                           Not String.IsNullOrEmpty(.ServiceZip) Then
                            results.ServiceAddress = New BLAddress
                            results.ServiceAddress.Street1 = .ServiceAddressLine1
                            results.ServiceAddress.Street2 = .ServiceAddressLine2
                            results.ServiceAddress.City = .ServiceCity
                            results.ServiceAddress.State = .ServiceState
                            results.ServiceAddress.Zip = .ServiceZip
                        End If

                        ' The billing address is checked on its own, so it can be present or
                        ' absent regardless of what happened to the service address.
                        If Not String.IsNullOrEmpty(.BillingAddressLine1) AndAlso _
                           Not String.IsNullOrEmpty(.BillingCity) AndAlso _
                           Not String.IsNullOrEmpty(.BillingState) AndAlso _
                           Not String.IsNullOrEmpty(.BillingZip) Then
                            results.BillingAddress = New BLAddress
                            results.BillingAddress.Street1 = .BillingAddressLine1
                            results.BillingAddress.Street2 = .BillingAddressLine2
                            results.BillingAddress.City = .BillingCity
                            results.BillingAddress.State = .BillingState
                            results.BillingAddress.Zip = .BillingZip
                        End If
                    End With
                End If
            End If
        Catch ex As Exception
            results.Exception = True
            results.ExceptionMessage = ex.Message
            results.ExceptionStackTrace = ex.StackTrace
        End Try
        Return results
    End Function

    ''' <summary>
    ''' Unlike the redemption overloads, a failure after mapping sets no friendly messages here.
    ''' Only a reply that is Nothing, or has no Result, gets the generic message.
    ''' </summary>
    Private Function IsValid(ByVal serviceResponse As WSRedemptionServiceRedeem.CustomerAddressResponse, _
        ByRef response As CouponServices.GetCustomerAddressResponse) As Boolean

        'Check for bad response
        If serviceResponse Is Nothing OrElse serviceResponse.Result Is Nothing Then
            Dim em As New ErrorMappingProvider.ProviderManager
            response.Exception = True
            response.DraviVio_Friendly_Messages = em.GetErrorMessageList("COUPONSERVICES", "X", _
                "Web service did not return any data")
            Return False
        End If

        response.Result = Map(serviceResponse.Result)

        ' OrElse stops at the first true test, so CustomerAddresses is read only after
        ' CustomerAddressResult is known to exist. A Success reply with no addresses still counts
        ' as a failure.
        If serviceResponse.Result.ReturnCode <> WSRedemptionServiceRedeem.ResultReturnCode.Success OrElse _
           serviceResponse.CustomerAddressResult Is Nothing OrElse _
           serviceResponse.CustomerAddressResult.CustomerAddresses Is Nothing Then

            response.Exception = True
            Return False
        Else
            response.Exception = False
            Return True
        End If
    End Function

    ''' <summary>
    ''' This builds a new history proxy on every call, in the same way as GetCouponStatus.
    ''' results.Exception is set only for a missing reply or Result and when something throws. A
    ''' null obj returns a response with nothing mapped.
    ''' </summary>
    Public Overrides Function GetCustomerRedemptionHistory(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults
        ' Builds the history proxy the same way GetCouponStatus builds its proxy, reading the
        ' Application settings on every call.
        Dim wsRequest As New WSRedemptionServiceHistory.CouponRedemptionHistoryRequest
        Dim wsResponse As New WSRedemptionServiceHistory.CouponRedemptionHistoryResponse
        Dim results As New CouponServices.GetCustomerRedemptionHistoryResponse
        Try

            If Not obj Is Nothing Then
                With CType(obj, CouponServices.GetCustomerRedemptionHistoryRequest)

                    ' Only the account is sent to the service; no coupon id is included, so the
                    ' whole history for that account is requested.
                    If Not .accountId Is Nothing Then wsRequest.AccountId = .accountId

                    wsRequest.ChannelType = WSRedemptionServiceHistory.ChannelType.DraviVio

                End With

                Dim context As HttpContext = HttpContext.Current
                ' A missing or malformed URL setting throws here and is reported by the Catch at
                ' the end of the method.
                Dim url As Uri = New Uri(CType(context.Application("COUPONSERVICESPROVIDER_CUSTOMERREDEMPTIONHISTORYWEBSERVICE.URL"), String))
                wsCustomerRedemptionHistoryService = New WSRedemptionServiceHistory.RedemotionHistoryService()
                wsCustomerRedemptionHistoryService.Url = url.AbsoluteUri

                If CType(context.Application("COUPONSERVICESPROVIDER_CUSTOMERREDEMPTIONHISTORYWEBSERVICE.AUTHENTICATIONREQUIRED"), Boolean) = True Then
                    Dim user As New System.Net.NetworkCredential(context.Application("COUPONSERVICESPROVIDER_CUSTOMERREDEMPTIONHISTORYWEBSERVICE.USER").ToString(), context.Application("COUPONSERVICESPROVIDER_CUSTOMERREDEMPTIONHISTORYWEBSERVICE.PASSWORD").ToString(), "EXAMPLEDOM")
                    wsCustomerRedemptionHistoryService.Credentials = user.GetCredential(url, "Basic")
                    wsCustomerRedemptionHistoryService.PreAuthenticate = True
                End If

                ' A network or service error thrown by this call also ends up in the Catch, with
                ' nothing mapped into results.
                wsResponse = wsCustomerRedemptionHistoryService.GetCouponRemptionHistory(wsRequest)

                'Chedck for bad response...
                If wsResponse Is Nothing Then
                    Dim em As New ErrorMappingProvider.ProviderManager
                    results.DraviVio_Friendly_Messages = em.GetErrorMessageList("COUPONSERVICES", "X", _
                     "Web service did not return any data")
                    results.Exception = True
                    Return results
                End If
                If wsResponse.Result Is Nothing Then
                    Dim em As New ErrorMappingProvider.ProviderManager
                    results.DraviVio_Friendly_Messages = em.GetErrorMessageList("COUPONSERVICES", "X", _
                     "Web service did not return any data")
                    results.Exception = True
                    Return results
                End If
                ' The same three codes are exempt from a friendly message as in GetCouponStatus;
                ' only their order differs. Exception stays False for the remaining codes.
                If wsResponse.Result.ReturnCode <> WSRedemptionServiceHistory.ResultReturnCode.Success And wsResponse.Result.ReturnCode <> WSRedemptionServiceHistory.ResultReturnCode.NoDataFound _
                    And wsResponse.Result.ReturnCode <> WSRedemptionServiceHistory.ResultReturnCode.BusinessRuleNotMet Then
                    Dim em As New ErrorMappingProvider.ProviderManager
                    results.DraviVio_Friendly_Messages = em.GetErrorMessageList("COUPONSERVICES", wsResponse.Result.ReturnCode.ToString, wsResponse.Result.ReturnCode.ToString)
                End If

                ' Each history entry becomes one library result in the same position. For example,
                ' two entries give an upper bound of 1 and a two-element array. An empty proxy
                ' array produces an empty library array.
                If Not wsResponse.CouponRedemptionHistoryResult Is Nothing Then
                    ReDim results.CouponRedemptionHistoryResult(wsResponse.CouponRedemptionHistoryResult.GetUpperBound(0))
                    For i As Integer = 0 To wsResponse.CouponRedemptionHistoryResult.GetUpperBound(0)
                        results.CouponRedemptionHistoryResult(i) = New CouponServices.CustomerRedemptionHistoryResult
                        ' As in the status mapping, AccountId comes from RedeemedAccountId.
                        results.CouponRedemptionHistoryResult(i).AccountId = wsResponse.CouponRedemptionHistoryResult(i).RedeemedAccountId
                        results.CouponRedemptionHistoryResult(i).CouponId = wsResponse.CouponRedemptionHistoryResult(i).CouponId
                        results.CouponRedemptionHistoryResult(i).CouponDescription = wsResponse.CouponRedemptionHistoryResult(i).CouponDescription
                        results.CouponRedemptionHistoryResult(i).CouponOffer = wsResponse.CouponRedemptionHistoryResult(i).CouponOffer
                        results.CouponRedemptionHistoryResult(i).CouponStatus = wsResponse.CouponRedemptionHistoryResult(i).CouponStatus
                        results.CouponRedemptionHistoryResult(i).CouponStartDate = wsResponse.CouponRedemptionHistoryResult(i).CouponStartDate
                        results.CouponRedemptionHistoryResult(i).CouponEndDate = wsResponse.CouponRedemptionHistoryResult(i).CouponEndDate
                        results.CouponRedemptionHistoryResult(i).ActivationStartDate = wsResponse.CouponRedemptionHistoryResult(i).ActivationStartDate
                        results.CouponRedemptionHistoryResult(i).ActivationEndDate = wsResponse.CouponRedemptionHistoryResult(i).ActivationEndDate
                        results.CouponRedemptionHistoryResult(i).AllowedRedemptions = wsResponse.CouponRedemptionHistoryResult(i).AllowedRedemptions
                        results.CouponRedemptionHistoryResult(i).NumberOfOrderedEvents = wsResponse.CouponRedemptionHistoryResult(i).NumberOfOrderedEvents
                        results.CouponRedemptionHistoryResult(i).ExclusionType = wsResponse.CouponRedemptionHistoryResult(i).ExclusionType
                        results.CouponRedemptionHistoryResult(i).RedemptionDate = wsResponse.CouponRedemptionHistoryResult(i).RedemptionDate
                        results.CouponRedemptionHistoryResult(i).RedemptionChannel = wsResponse.CouponRedemptionHistoryResult(i).RedemptionChannel
                        results.CouponRedemptionHistoryResult(i).ConfirmationNumber = wsResponse.CouponRedemptionHistoryResult(i).ConfirmationNumber
                        results.CouponRedemptionHistoryResult(i).CSRLocation = wsResponse.CouponRedemptionHistoryResult(i).CSRLocation
                        results.CouponRedemptionHistoryResult(i).CSRRole = wsResponse.CouponRedemptionHistoryResult(i).CSRRole
                        results.CouponRedemptionHistoryResult(i).CSRFirstName = wsResponse.CouponRedemptionHistoryResult(i).CSRFirstName
                        results.CouponRedemptionHistoryResult(i).CSRLastName = wsResponse.CouponRedemptionHistoryResult(i).CSRLastName

                        ' Events, business rules and attempts are copied into each entry's own
                        ' nested arrays using the same upper-bound sizing. Inside the nested loops
                        ' X indexes the inner array, while i stays fixed on the current entry.
                        If Not wsResponse.CouponRedemptionHistoryResult(i).RedeemedEvents Is Nothing Then
                            ReDim results.CouponRedemptionHistoryResult(i).RedeemedEvents(wsResponse.CouponRedemptionHistoryResult(i).RedeemedEvents.GetUpperBound(0))
                            For X As Integer = 0 To wsResponse.CouponRedemptionHistoryResult(i).RedeemedEvents.GetUpperBound(0)
                                results.CouponRedemptionHistoryResult(i).RedeemedEvents(X) = New CouponServices.RedeemedEventCustomerRedemptionHistory
                                results.CouponRedemptionHistoryResult(i).RedeemedEvents(X).EventCode = wsResponse.CouponRedemptionHistoryResult(i).RedeemedEvents(X).EventCode
                                results.CouponRedemptionHistoryResult(i).RedeemedEvents(X).EventTitle = wsResponse.CouponRedemptionHistoryResult(i).RedeemedEvents(X).EventTitle
                                results.CouponRedemptionHistoryResult(i).RedeemedEvents(X).IsRedeemed = wsResponse.CouponRedemptionHistoryResult(i).RedeemedEvents(X).IsRedeemed
                            Next
                        End If
                        If Not wsResponse.CouponRedemptionHistoryResult(i).BusinessRule Is Nothing Then
                            ReDim results.CouponRedemptionHistoryResult(i).BusinessRule(wsResponse.CouponRedemptionHistoryResult(i).BusinessRule.GetUpperBound(0))
                            For X As Integer = 0 To wsResponse.CouponRedemptionHistoryResult(i).BusinessRule.GetUpperBound(0)
                                results.CouponRedemptionHistoryResult(i).BusinessRule(X) = New CouponServices.BusinessRuleCustomerRedemptionHistory
                                results.CouponRedemptionHistoryResult(i).BusinessRule(X).RuleID = wsResponse.CouponRedemptionHistoryResult(i).BusinessRule(X).RuleID
                                results.CouponRedemptionHistoryResult(i).BusinessRule(X).RuleDescription = wsResponse.CouponRedemptionHistoryResult(i).BusinessRule(X).RuleDescription
                            Next
                        End If
                        If Not wsResponse.CouponRedemptionHistoryResult(i).RedemptionAttempts Is Nothing Then
                            ReDim results.CouponRedemptionHistoryResult(i).RedemptionAttempts(wsResponse.CouponRedemptionHistoryResult(i).RedemptionAttempts.GetUpperBound(0))
                            For X As Integer = 0 To wsResponse.CouponRedemptionHistoryResult(i).RedemptionAttempts.GetUpperBound(0)
                                results.CouponRedemptionHistoryResult(i).RedemptionAttempts(X) = New CouponServices.RedemptionAttemptCustomerRedemptionHistory
                                results.CouponRedemptionHistoryResult(i).RedemptionAttempts(X).Channel = wsResponse.CouponRedemptionHistoryResult(i).RedemptionAttempts(X).Channel
                                results.CouponRedemptionHistoryResult(i).RedemptionAttempts(X).InvalidMessage = wsResponse.CouponRedemptionHistoryResult(i).RedemptionAttempts(X).InvalidMessage
                            Next
                        End If
                    Next
                End If
                ' This test is always true here because of the Result check above. The Result is
                ' copied inline, including StatusMessages, which Map leaves out.
                If Not wsResponse.Result Is Nothing Then
                    results.Result = New CouponServices.ResultCoupon
                    results.Result.DateTime = wsResponse.Result.DateTime
                    results.Result.Description = wsResponse.Result.Description
                    If Not wsResponse.Result.ExceptionInfo Is Nothing Then
                        results.Result.ExceptionInfo = New CouponServices.ResultExceptionInfoCoupon
                        results.Result.ExceptionInfo.Code = wsResponse.Result.ExceptionInfo.Code
                        results.Result.ExceptionInfo.Message = wsResponse.Result.ExceptionInfo.Message
                        results.Result.ExceptionInfo.StackTrace = wsResponse.Result.ExceptionInfo.StackTrace
                        results.Result.ExceptionInfo.Type = wsResponse.Result.ExceptionInfo.Type
                    End If
                    results.Result.ReferenceCode = wsResponse.Result.ReferenceCode
                    results.Result.ReturnCode = wsResponse.Result.ReturnCode
                    results.Result.Server = wsResponse.Result.Server
                    results.Result.Source = wsResponse.Result.Source
                    If Not wsResponse.Result.StatusMessages Is Nothing Then
                        ReDim results.Result.StatusMessages(wsResponse.Result.StatusMessages.GetUpperBound(0))
                        For X As Integer = 0 To wsResponse.Result.StatusMessages.GetUpperBound(0)
                            results.Result.StatusMessages(X) = New CouponServices.CsgStatusMessageCoupon
                            results.Result.StatusMessages(X).Code = wsResponse.Result.StatusMessages(X).Code
                            results.Result.StatusMessages(X).Message = wsResponse.Result.StatusMessages(X).Message
                        Next
                    End If
                    results.Result.Type = wsResponse.Result.Type
                End If
            End If
            ' The method returns from inside the Try block. The Finally block does nothing, so
            ' results is returned exactly as it was built.
            Return results
        Catch ex As Exception
            results.Exception = True
            results.ExceptionMessage = ex.Message
            results.ExceptionStackTrace = ex.StackTrace
            ' The Catch returns the same results object, so any entries copied before the failure
            ' are kept alongside the exception details.
            Return results
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Asks the redemption service what kind of item a coupon id refers to. The lookup reuses the
    ''' redemption request type, with the same fixed channel and override flag.
    ''' </summary>
    Public Overrides Function GiftCardLookup(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults
        Dim results As New GiftCardLookupResponse
        Try
            If Not obj Is Nothing Then
                Dim request As GiftCardLookupRequest = CType(obj, GiftCardLookupRequest)
                Dim wsRequest As New WSRedemptionServiceRedeem.CouponRedemptionRequest
                With wsRequest
                    .AccountId = request.AccountId
                    .CouponId = request.CouponId
                    .ChannelType = WSRedemptionServiceRedeem.ChannelType.DraviVio
                    .CSROverrideFlag = "N"c
                End With
                ' Uses the cached redemption proxy, with its URL and credentials fixed when that
                ' proxy was first built.
                Dim wsResponse As WSRedemptionServiceRedeem.GiftCardLookupResponse = Me.RedemptionService.GiftCardLookup(wsRequest)

                If IsValid(wsResponse, results) Then
                    ' IsValid guarantees that GiftcardLookupResult exists and that
                    ' CouponOrGiftCard is non-empty at this point.
                    With wsResponse.GiftcardLookupResult
                        results.AccountId = .AccountId
                        results.CouponId = .CouponId
                        results.CouponType = .CouponOrGiftCard
                    End With
                End If
            End If
        Catch ex As Exception
            results.Exception = True
            results.ExceptionMessage = ex.Message
            results.ExceptionStackTrace = ex.StackTrace
        End Try
        Return results
    End Function

    ''' <summary>
    ''' NoDataFound is handled together with a missing reply and is checked before Map runs. In that
    ''' case results.Result stays unset and the generic no-data message is set; this differs from
    ''' the other IsValid overloads.
    ''' </summary>
    Private Function IsValid(ByVal serviceResponse As WSRedemptionServiceRedeem.GiftCardLookupResponse, _
       ByRef response As CouponServices.GiftCardLookupResponse) As Boolean

        'Check for bad response
        If serviceResponse Is Nothing OrElse serviceResponse.Result Is Nothing OrElse serviceResponse.Result.ReturnCode = WSRedemptionServiceRedeem.ResultReturnCode.NoDataFound Then
            Dim em As New ErrorMappingProvider.ProviderManager
            response.Exception = True
            response.DraviVio_Friendly_Messages = em.GetErrorMessageList("COUPONSERVICES", "X", _
                "Web service did not return any data")
            Return False
        End If

        response.Result = Map(serviceResponse.Result)

        ' Success also requires a payload with a non-empty CouponOrGiftCard. For example, a
        ' Success reply whose CouponOrGiftCard is "" sets Exception True with Result mapped but no
        ' friendly message.
        If serviceResponse.Result.ReturnCode <> WSRedemptionServiceRedeem.ResultReturnCode.Success OrElse _
           serviceResponse.GiftcardLookupResult Is Nothing OrElse _
           String.IsNullOrEmpty(serviceResponse.GiftcardLookupResult.CouponOrGiftCard) Then

            response.Exception = True
            Return False
        Else
            response.Exception = False
            Return True
        End If
    End Function

#Region "Maps"
    ''' <summary>
    ''' Converts a redemption proxy Result into the library ResultCoupon. A Nothing input gives an
    ''' empty ResultCoupon rather than Nothing. StatusMessages are not copied, and ExceptionInfo is
    ''' created only when the service sent one. The IsValid overloads call Map only after their
    ''' Nothing check.
    ''' </summary>
    Private Function Map(ByVal serviceResult As WSRedemptionServiceRedeem.Result) As CouponServices.ResultCoupon
        Dim ret As New CouponServices.ResultCoupon
        If Not serviceResult Is Nothing Then

            With serviceResult
                ret.DateTime = .DateTime
                ret.Description = .Description
                ret.ReferenceCode = .ReferenceCode
                ret.ReturnCode = .ReturnCode
                ret.Server = .Server
                ret.Source = .Source
                ret.Type = .Type

                If Not serviceResult.ExceptionInfo Is Nothing Then
                    ret.ExceptionInfo = New CouponServices.ResultExceptionInfoCoupon
                    ret.ExceptionInfo.Code = .ExceptionInfo.Code
                    ret.ExceptionInfo.Message = .ExceptionInfo.Message
                    ret.ExceptionInfo.StackTrace = .ExceptionInfo.StackTrace
                    ret.ExceptionInfo.Type = .ExceptionInfo.Type
                End If
            End With
        End If
        Return ret
    End Function
#End Region
#End Region
End Class
