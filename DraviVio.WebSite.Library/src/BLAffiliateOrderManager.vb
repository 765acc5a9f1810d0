' Takes an affiliate order from the shopping cart to confirmed install appointments within a web
' session. The account and cart in session become an order request to a remote provider reached
' through .NET Remoting. The provider's confirmations become an order object with install
' schedules, the customer's chosen install windows are submitted, and the confirmed appointments
' are recorded. A confirmation email is then filled in from a content template. Each public
' overriding method first calls PopulateLocalVariables to reload the order from the
' AffiliateOrderManager session entry, and methods that change the order, account or cart write
' them back under AffiliateOrderManager, AccountManager or AffiliateCatalogManager. SubmitOrder
' must run first, because the schedule, confirmation and appointment steps read the order it
' stores, and SubmitSchedules must run before GetAppointments.
Imports DraviVio.CommonEntities.Library
Imports DraviVio.CommonEntities.Library.EntityWELRAVIOServices
''' <summary>
''' SetSession and the TrackingID property come from AffiliateOrderClient; the order field is only
''' as current as the last PopulateLocalVariables call or the last provider response handled in this
''' instance.
''' </summary>
Public Class BLAffiliateOrderManager
    Inherits AffiliateOrderClient
    ''' <summary>
    ''' True only when the application-state entry "LIVE" equals the string "true". When False, the
    ''' provider's Exception flags are not checked, and PopulateOrderFromResonse and
    ''' PopulateAppointments replace the provider's responses with fabricated ones built from the
    ''' current date.
    ''' </summary>
    Dim LIVE As Boolean = False
    ''' <summary>
    ''' The order rebuilt from the provider's confirmations; Nothing until PopulateOrderFromResonse
    ''' builds it or PopulateLocalVariables copies it back from session.
    ''' </summary>
    Dim order As BLAffiliateOrder
    Dim configdata_welravio As Xml.XmlNode


    Public Sub New()

        ' The application item "LIVE" must exist, since Equals is called on it directly; the order
        ' stays Nothing and is filled later from session.
        If System.Web.HttpContext.Current.Application.Item("LIVE").Equals("true") Then
            LIVE = True
        Else
            LIVE = False
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds a manager from a dictionary shaped like ValuesForSetSession's. The live flag is
    ''' read only when a non-Nothing "order" entry is present; otherwise the flag keeps its default
    ''' of False and order stays Nothing.
    ''' </summary>
    Public Sub New(ByVal DictionaryOfVariables As Dictionary(Of String, Object))
        If DictionaryOfVariables.ContainsKey("order") Then
            If Not DictionaryOfVariables("order") Is Nothing Then
                Me.order = DictionaryOfVariables("order")
                'check to see if the app is live and set values accordingly
                If System.Web.HttpContext.Current.Application.Item("LIVE").Equals("true") Then
                    LIVE = True
                Else
                    LIVE = False
                End If
            End If
        End If


    End Sub
    ''' <summary>
    ''' Packs the current order, which may be Nothing, under the key "order", the shape the
    ''' dictionary constructor reads back; the methods below store it under AffiliateOrderManager.
    ''' </summary>
    Public ReadOnly Property ValuesForSetSession() As Dictionary(Of String, Object)
        Get
            Dim valuesToSet As New Dictionary(Of String, Object)
            valuesToSet.Add("order", order)
            Return valuesToSet
        End Get
    End Property

    ''' <summary>
    ''' Restores order from the AffiliateOrderManager session entry by round-tripping it through the
    ''' dictionary constructor. When trackingID is Nothing, or the session entry is missing, the
    ''' current order is left as it was.
    ''' </summary>
    Protected Overrides Sub PopulateLocalVariables(ByVal trackingID As String)
        Try

            If Not trackingID Is Nothing Then
                MyBase.TrackingID = trackingID
                Dim validateDict As Object = Session("AffiliateOrderManager")
                If Not validateDict Is Nothing Then
                    ' The session value is passed as Object, so it must be the dictionary that
                    ' ValuesForSetSession produced for the conversion to succeed.
                    Dim managerObj As New BLAffiliateOrderManager(validateDict)
                    order = managerObj.order

                End If
            End If
        Catch ex As Exception
            ' Any failure while reading or rebuilding the session value surfaces as this
            ' ApplicationException, with the cause kept as inner exception.
            Throw New ApplicationException("Cannt load values from Session", ex)
        End Try

    End Sub
    ''' <summary>
    ''' Sends the session cart and account to the provider and returns whether the order went
    ''' through, as decided in SendOrderToProvider.
    ''' </summary>
    Public Overrides Function SubmitOrder(ByVal trackingID As String) As Boolean
        Try

            ' Loads any earlier order from session first, so a Nothing response for a moving
            ' account can save that order back unchanged.
            PopulateLocalVariables(trackingID)
            SubmitOrder = SendOrderToProvider()

        Catch ex As ApplicationException

            ' ApplicationExceptions, including those already wrapped by PopulateLocalVariables and
            ' PopulateOrderFromResonse, are logged and rethrown as they are; anything else is
            ' wrapped, logged and thrown.
            BLCommon.LogException(ex, Enumerations.ExceptionSeverity.Major)
            Throw ex

        Catch ex As Exception

            Dim fault As ApplicationException = New ApplicationException("Cannot submit Order", ex)
            BLCommon.LogException(fault, Enumerations.ExceptionSeverity.Major)
            Throw fault

        Finally

            ' The Finally block runs on success and on failure alike, so the cart is flagged as
            ' submitted and the stored SSN is blanked even when the provider call threw or
            ' returned False.
            Dim catalogManagerObj As New BLAffliateCatalogManager(Session("AffiliateCatalogManager"))
            ' The catalog's cart is cast to BLShoppingCart to reach OrderSubmitted, so it must be
            ' of that type.
            CType(catalogManagerObj.ProductCatalog.Cart, BLShoppingCart).OrderSubmitted = True
            Me.SetSession("AffiliateCatalogManager", catalogManagerObj.ValuesForSetSession)

            'set the ssn number to empty for security reasons
            Dim accountManagerObj As New BLAccountManager(Session("AccountManager"))
            ' This runs after SendOrderToProvider has already built its request, so blanking the
            ' SSN here cannot change what was sent.
            accountManagerObj.account.SSN = String.Empty
            Me.SetSession("AccountManager", accountManagerObj.ValuesForSetSession)

        End Try

    End Function

    ''' <summary>
    ''' Builds the order request from the session account and cart, calls the provider and hands the
    ''' response to PopulateOrderFromResonse. Returns False when the provider returns Nothing for an
    ''' account that is not moving, or, in live mode, when the response carries its Exception flag;
    ''' returns True otherwise.
    ''' </summary>
    Private Function SendOrderToProvider() As Boolean

        Dim shipAddr As Address
        ' Activator.GetObject only creates a remoting proxy for the URL held in application state;
        ' nothing reaches the provider until SubmitOrder is called on it below.
        Dim provider As IRalmeTec = CType(Activator.GetObject(GetType(IRalmeTec), System.Web.HttpContext.Current.Application.Item("RemoteURL_RalmeTec")), IRalmeTec)

        Dim offers As List(Of EntityWELRAVIOServices.OfferOrderTypeWELRAVIOOrder)
        Dim newOrderRequest As WelravioSubmitOrderRequest

        Dim gatewayOrderProviderResponse As WelravioSubmitOrderResponse

        Dim accountManagerObj As New BLAccountManager(Session("AccountManager"))
        Dim accountObj As BLAccount = accountManagerObj.account

        ' Each cart item becomes one offer; see PopulateGwyOrderOffers for which features are
        ' included.
        offers = PopulateGwyOrderOffers(accountObj.SSN)

        Dim emailAddress As String
        ' The Nothing check comes first in the OrElse, so a missing email collection sends Nothing
        ' as the address instead of throwing on Count.
        If accountObj.Person.Email Is Nothing OrElse accountObj.Person.Email.Count = 0 Then
            emailAddress = Nothing
        Else

            ' Each pass overwrites emailAddress, so the last address in the collection is sent,
            ' primary or not; SendOrderConfirmationEmail chooses the primary one instead.
            For Each email As IAccount.IMember.IEmail In accountObj.Person.Email
                emailAddress = email.MailID
            Next
        End If

        ' Without a shipping address shipAddr stays Nothing, the request carries no shipping
        ' address, and PopulateOrderFromResonse leaves the stored shipping address untouched.
        If Not accountObj.ShippingAddress Is Nothing Then
            Dim zip4 As String = Nothing
            If Not accountObj.ShippingAddress.Zip Is Nothing Then
                ' ZIP+4 split, for example "12345-6789": hyphens are removed to give "123456789",
                ' the part after the fifth character, "6789", becomes zip4, and the account's Zip
                ' is cut to "12345". A plain five-digit Zip skips this block and leaves zip4
                ' Nothing.
                If accountObj.ShippingAddress.Zip.Length > 5 Then
                    zip4 = accountObj.ShippingAddress.Zip.Replace("-", "")
                    zip4 = zip4.Substring(5, zip4.Length - 5)
                    accountObj.ShippingAddress.Zip = accountObj.ShippingAddress.Zip.Substring(0, 5)
                End If
            End If
            ' In Visual Basic a String compared with = Nothing is also True when empty, so a Zip
            ' such as "12345-", whose remainder after the hyphen is removed is "", takes the
            ' five-argument Address constructor like a plain five-digit Zip.
            If zip4 = Nothing Then
                shipAddr = New Address(accountObj.ShippingAddress.Street1, accountObj.ShippingAddress.Street2, _
                                               accountObj.ShippingAddress.City, accountObj.ShippingAddress.State, _
                                               accountObj.ShippingAddress.Zip)
            Else
                shipAddr = New Address(accountObj.ShippingAddress.Street1, accountObj.ShippingAddress.Street2, _
                                               accountObj.ShippingAddress.City, accountObj.ShippingAddress.State, _
                                               accountObj.ShippingAddress.Zip, zip4)
            End If
        End If

        ' The account's Phone fills both phone parameters, and the tracking, MSO and address IDs
        ' stored on the account by earlier provider responses are sent with an empty customer
        ' hardware list.
        newOrderRequest = New WelravioSubmitOrderRequest(offers, accountObj.Person.FirstName, accountObj.Person.LastName, _
                                                      accountObj.Phone, accountObj.Phone, emailAddress, Nothing, _
                                                      Nothing, shipAddr, Nothing, accountObj.TrackingID, accountObj.MSOID, _
                                                      accountObj.AddressID, Nothing, accountObj.IsMoving, New List(Of CustomerHardwareType)())


        ' The remote call; an exception thrown here is handled by SubmitOrder's catch blocks,
        ' after which its Finally still runs.
        gatewayOrderProviderResponse = provider.SubmitOrder(newOrderRequest)

        ' A Nothing response counts as success only for a moving account; the order loaded from
        ' session, possibly Nothing, is saved back and PopulateOrderFromResonse is skipped, so no
        ' new confirmations are built.
        If gatewayOrderProviderResponse Is Nothing Then
            If accountObj.IsMoving Then
                Me.SetSession("AffiliateOrderManager", ValuesForSetSession)
                Return True
            Else
                Return False
            End If
        End If
        ' Outside live mode the Exception flag is not read; the response goes on to
        ' PopulateOrderFromResonse, which keeps its IDs but replaces its confirmations with
        ' fabricated ones.
        If LIVE Then
            If gatewayOrderProviderResponse.Exception Then
                ' The log names the customer and the service address Zip rather than the shipping
                ' Zip, and carries the provider's stack trace text as the inner exception's
                ' message.
                BLCommon.LogException(New ApplicationException("Order Manager: Submit Order failed for " & "" _
                    & accountObj.Person.FirstName & " , " & accountObj.Person.LastName & " for address " _
                    & accountObj.Address.Zip, New ApplicationException(gatewayOrderProviderResponse.ExceptionStackTrace)), Enumerations.ExceptionSeverity.Major)
                Return False
            End If
        End If

        ' Passes the shipping address exactly as sent in the request, which is Nothing when the
        ' account had none.
        PopulateOrderFromResonse(gatewayOrderProviderResponse, newOrderRequest.ShippingAddress)

        Return True

    End Function

    ''' <summary>
    ''' Turns every cart item into one provider offer carrying the customizations of its selected
    ''' features, leaving out the social security feature identified through SSNCustomizationID.
    ''' </summary>
    Private Function PopulateGwyOrderOffers(ByVal ssn As String) As List(Of EntityWELRAVIOServices.OfferOrderTypeWELRAVIOOrder)
        Dim itemList As New List(Of EntityWELRAVIOServices.OfferOrderTypeWELRAVIOOrder)
        Dim gatewayOrderCustomizationObj As EntityWELRAVIOServices.CustomizationTypeOrder
        Dim gatewayOrderCustomizationList As List(Of EntityWELRAVIOServices.CustomizationTypeOrder)
        Dim gatewayOrderOfferObj As EntityWELRAVIOServices.OfferOrderTypeWELRAVIOOrder

        Dim catalogManagerObj As New BLAffliateCatalogManager(Session("AffiliateCatalogManager"))
        Dim cart As ICart = catalogManagerObj.ProductCatalog.Cart
        Dim SSNCustomizationID As String = String.Empty

        ' SSNCustomizationID stays empty when the application item is unset, and the skipped
        ' feature ID is then the SocialSecurity group number alone.
        If Not System.Web.HttpContext.Current.Application.Item("SSNCustomizationID") Is Nothing Then
            SSNCustomizationID = System.Web.HttpContext.Current.Application.Item("SSNCustomizationID")

        End If


        ' Each cart item yields exactly one offer, in the order the cart dictionary enumerates its
        ' values.
        For Each itm As ICartItem In cart.CartItems.Values

            ' A fresh list per item keeps customizations from carrying into the next offer; an
            ' item with no selected features still produces an offer with an empty list.
            gatewayOrderCustomizationList = New List(Of EntityWELRAVIOServices.CustomizationTypeOrder)
            ' Bundle items hold service plans as children and their features are read through each
            ' plan's Features; other items are treated as holding features directly as children.
            If itm.Type = Enumerations.ItemType.Bundle Then
                'For Bundle
                For Each sp As BLServicePlan In itm.Children.Values
                    For Each feat As BLFeature In sp.Features.Values

                        ' The enum value is concatenated as its number in text, so with
                        ' SSNCustomizationID "X" the skipped ID is the group's number followed by
                        ' "X"; any other feature must also be selected to be sent.
                        If feat.ID = Enumerations.FeatureGroup.SocialSecurity & SSNCustomizationID Then
                            'ignoring socialsecurity number feature from order process because WELRAVIO doesn't want it.

                        ElseIf feat.ISSelected Then
                            gatewayOrderCustomizationObj = PopulateGwyOrderCustomization(feat)
                            If Not gatewayOrderCustomizationObj Is Nothing Then
                                gatewayOrderCustomizationList.Add(gatewayOrderCustomizationObj)
                            End If

                        End If

                    Next
                Next

            Else
                'For serviceplan/Tv etc
                For Each feat As BLFeature In itm.Children.Values
                    If feat.ID = Enumerations.FeatureGroup.SocialSecurity & SSNCustomizationID Then
                        'ignoring socialsecurity number feature from order process because WELRAVIO doesn't want it.

                    ElseIf feat.ISSelected Then
                        gatewayOrderCustomizationObj = PopulateGwyOrderCustomization(feat)
                        If Not gatewayOrderCustomizationObj Is Nothing Then
                            gatewayOrderCustomizationList.Add(gatewayOrderCustomizationObj)
                        End If

                    End If
                Next
            End If

            ' The cart key carries a numeric item-type prefix that ConvertToActualOfferID strips
            ' to give the provider's offer ID; the 4.1D argument is the same for every offer.
            gatewayOrderOfferObj = New EntityWELRAVIOServices.OfferOrderTypeWELRAVIOOrder(gatewayOrderCustomizationList, ConvertToActualOfferID(itm.ID), 4.1D)
            itemList.Add(gatewayOrderOfferObj)


        Next

        Return itemList

    End Function



    ''' <summary>
    ''' Maps one selected feature to a provider customization by its input type, always keyed by the
    ''' ID of its m_gwyFeature rather than the feature's own ID. Returns Nothing for the opt-out
    ''' feature type, for unselected features and for input types other than Single, Numeric, Input
    ''' and Slider; callers drop Nothing results.
    ''' </summary>
    Private Function PopulateGwyOrderCustomization(ByVal cz As BLFeature) As EntityWELRAVIOServices.CustomizationTypeOrder
        If cz.FeatureType <> Enumerations.FeatureType.WELRAVIOOptOut AndAlso _
            cz.ISSelected = True Then

            Dim selectionObj As Object = New List(Of Object)
            Dim selectionTypeObj As SelectionTypeOrder
            Dim inputTextOrderObj As Object
            Dim actualIDList As List(Of String)

            Select Case cz.InputType
                ' Single collects the ID of every selected child choice, each with its prefix
                ' removed by ConvertToActualChoiceID; with no child selected the selection list is
                ' empty, yet the customization is still returned.
                Case Enumerations.InputType.Single

                    actualIDList = New List(Of String)
                    For Each choice As BLFeature In cz.Children.Values
                        If choice.ISSelected Then
                            actualIDList.Add(ConvertToActualChoiceID(choice.ID))
                        End If

                    Next

                    selectionTypeObj = New SelectionTypeOrder(actualIDList)
                    selectionObj = selectionTypeObj

                    Return New EntityWELRAVIOServices.CustomizationTypeOrder(selectionObj, cz.m_gwyFeature.ID)


                ' Numeric sends the chosen quantity as the selection, while Input wraps the text
                ' together with the feature ID and Slider sends the text on its own.
                Case Enumerations.InputType.Numeric
                    selectionObj = cz.QuantitySelected
                    Return New EntityWELRAVIOServices.CustomizationTypeOrder(selectionObj, cz.m_gwyFeature.ID)

                Case Enumerations.InputType.Input
                    inputTextOrderObj = New InputTextTypeOrder(cz.m_gwyFeature.ID, cz.Text)

                    Return New EntityWELRAVIOServices.CustomizationTypeOrder(inputTextOrderObj, cz.m_gwyFeature.ID)

                Case Enumerations.InputType.Slider
                    selectionObj = cz.Text
                    Return New EntityWELRAVIOServices.CustomizationTypeOrder(selectionObj, cz.m_gwyFeature.ID)

            End Select


        End If
        Return Nothing

    End Function

    ''' <summary>
    ''' Stores the provider's response on the session account, then rebuilds order from the
    ''' response's confirmations and saves it. Outside live mode the confirmations come from a
    ''' fabricated response instead. Each confirmation becomes one BLAffiliateOrderConfirmation
    ''' keyed by its cart item key, carrying a schedule type derived from the plan's category or the
    ''' bundle's contents.
    ''' </summary>
    Private Sub PopulateOrderFromResonse(ByVal providerResponse As EntityWELRAVIOServices.WelravioSubmitOrderResponse, _
                                         ByVal pobjShipAddr As Address)
        Dim accountmanagerObj As BLAccountManager
        accountmanagerObj = New BLAccountManager(Session("AccountManager"))
        Try
            With providerResponse

                ' These IDs are what SubmitSchedules later sends, so they must be stored before
                ' any schedule request is built.
                accountmanagerObj.account.TrackingID = .TrackingID
                accountmanagerObj.account.MSOID = .MSOID
                accountmanagerObj.account.AddressID = .AddressID

                ' Eligibility is copied field by field only when both the stored account and the
                ' response have it; otherwise the stored values stay as they were.
                If Not accountmanagerObj.account.Eligibility Is Nothing Then
                    If Not .Eligibility Is Nothing Then
                        accountmanagerObj.account.Eligibility.AccountNumber = .Eligibility.accountNumber
                        accountmanagerObj.account.Eligibility.BillingCycle = .Eligibility.billingCycle
                        accountmanagerObj.account.Eligibility.BillingCycleFieldSpecified = .Eligibility.billingCycleFieldSpecified
                        accountmanagerObj.account.Eligibility.CreditClassField = .Eligibility.creditClassField
                        accountmanagerObj.account.Eligibility.DepositAmountField = .Eligibility.depositAmountField
                        accountmanagerObj.account.Eligibility.DepositAmountFieldSpecified = .Eligibility.depositAmountFieldSpecified
                    End If
                End If
                ' pobjShipAddr is only non-Nothing when the account had a shipping address in
                ' SendOrderToProvider, so ShippingAddress exists whenever this block runs from
                ' there.
                If Not pobjShipAddr Is Nothing Then
                    accountmanagerObj.account.ShippingAddress.Street1 = pobjShipAddr.Street1
                    accountmanagerObj.account.ShippingAddress.Street2 = pobjShipAddr.Street2
                    accountmanagerObj.account.ShippingAddress.City = pobjShipAddr.City
                    accountmanagerObj.account.ShippingAddress.State = pobjShipAddr.State
                    accountmanagerObj.account.ShippingAddress.Zip = pobjShipAddr.Zip
                End If
            End With

            ' The account is saved before the confirmation loop, so these IDs persist even if
            ' building the order below throws.
            Me.SetSession("AccountManager", accountmanagerObj.ValuesForSetSession)


            'fake response for creating order since webservices not open
            If Not LIVE Then

                ' The fabricated response has two confirmations: the first with install windows on
                ' the weekdays among today and 1, 2, 8, 10, 11, 12, 16 and 20 days ahead, the
                ' second on the weekdays among today and the next two days. Each weekday adds a 9
                ' to Noon and a Noon to 5 PM window with IDs distinct within the confirmation, as
                ' scheduleWinDict.Add below requires.
                Dim confirmList As New List(Of ConfirmationType)


                Dim scheduleWin As List(Of InstallWindowType)

                scheduleWin = New List(Of InstallWindowType)

                'add the scheduleWin for each strDateName, strSD, strST 5 days
                Dim dCurrentDate As Date

                dCurrentDate = DateTime.Today

                ' Weekend days are skipped, so lists can be shorter; run on a Saturday, the first
                ' list has nothing for today or tomorrow and starts with Monday's windows "51" and
                ' "61".
                If dCurrentDate.DayOfWeek <> DayOfWeek.Saturday AndAlso dCurrentDate.DayOfWeek <> DayOfWeek.Sunday Then
                    scheduleWin.Add(New InstallWindowType("1", dCurrentDate.ToShortDateString, "9", "Noon"))
                    scheduleWin.Add(New InstallWindowType("21", dCurrentDate.ToShortDateString, "Noon", "5 PM"))
                End If


                dCurrentDate = DateAndTime.Today()
                dCurrentDate = dCurrentDate.AddDays(1)

                If dCurrentDate.DayOfWeek <> DayOfWeek.Saturday AndAlso dCurrentDate.DayOfWeek <> DayOfWeek.Sunday Then
                    scheduleWin.Add(New InstallWindowType("31", dCurrentDate.ToShortDateString, "9", "Noon"))
                    scheduleWin.Add(New InstallWindowType("41", dCurrentDate.ToShortDateString, "Noon", "5 PM"))
                End If

                dCurrentDate = DateAndTime.Today()
                dCurrentDate = dCurrentDate.AddDays(2)

                If dCurrentDate.DayOfWeek <> DayOfWeek.Saturday AndAlso dCurrentDate.DayOfWeek <> DayOfWeek.Sunday Then
                    scheduleWin.Add(New InstallWindowType("51", dCurrentDate.ToShortDateString, "9", "Noon"))
                    scheduleWin.Add(New InstallWindowType("61", dCurrentDate.ToShortDateString, "Noon", "5 PM"))
                End If

                dCurrentDate = DateAndTime.Today()
                dCurrentDate = dCurrentDate.AddDays(8)

                If dCurrentDate.DayOfWeek <> DayOfWeek.Saturday AndAlso dCurrentDate.DayOfWeek <> DayOfWeek.Sunday Then
                    scheduleWin.Add(New InstallWindowType("571", dCurrentDate.ToShortDateString, "9", "Noon"))
                    scheduleWin.Add(New InstallWindowType("671", dCurrentDate.ToShortDateString, "Noon", "5 PM"))
                End If

                dCurrentDate = DateAndTime.Today()
                dCurrentDate = dCurrentDate.AddDays(10)

                If dCurrentDate.DayOfWeek <> DayOfWeek.Saturday AndAlso dCurrentDate.DayOfWeek <> DayOfWeek.Sunday Then
                    scheduleWin.Add(New InstallWindowType("71", dCurrentDate.ToShortDateString, "9", "Noon"))
                    scheduleWin.Add(New InstallWindowType("81", dCurrentDate.ToShortDateString, "Noon", "5 PM"))
                End If

                dCurrentDate = DateAndTime.Today()
                dCurrentDate = dCurrentDate.AddDays(11)

                If dCurrentDate.DayOfWeek <> DayOfWeek.Saturday AndAlso dCurrentDate.DayOfWeek <> DayOfWeek.Sunday Then
                    scheduleWin.Add(New InstallWindowType("771", dCurrentDate.ToShortDateString, "9", "Noon"))
                    scheduleWin.Add(New InstallWindowType("881", dCurrentDate.ToShortDateString, "Noon", "5 PM"))
                End If

                dCurrentDate = DateAndTime.Today()
                dCurrentDate = dCurrentDate.AddDays(12)

                If dCurrentDate.DayOfWeek <> DayOfWeek.Saturday AndAlso dCurrentDate.DayOfWeek <> DayOfWeek.Sunday Then
                    scheduleWin.Add(New InstallWindowType("91", dCurrentDate.ToShortDateString, "9", "Noon"))
                    scheduleWin.Add(New InstallWindowType("101", dCurrentDate.ToShortDateString, "Noon", "5 PM"))
                End If

                dCurrentDate = DateAndTime.Today()
                dCurrentDate = dCurrentDate.AddDays(16)

                If dCurrentDate.DayOfWeek <> DayOfWeek.Saturday AndAlso dCurrentDate.DayOfWeek <> DayOfWeek.Sunday Then
                    scheduleWin.Add(New InstallWindowType("201", dCurrentDate.ToShortDateString, "9", "Noon"))
                    scheduleWin.Add(New InstallWindowType("501", dCurrentDate.ToShortDateString, "Noon", "5 PM"))
                End If

                dCurrentDate = DateAndTime.Today()
                dCurrentDate = dCurrentDate.AddDays(20)

                If dCurrentDate.DayOfWeek <> DayOfWeek.Saturday AndAlso dCurrentDate.DayOfWeek <> DayOfWeek.Sunday Then
                    scheduleWin.Add(New InstallWindowType("301", dCurrentDate.ToShortDateString, "9", "Noon"))
                    scheduleWin.Add(New InstallWindowType("401", dCurrentDate.ToShortDateString, "Noon", "5 PM"))
                End If

                ' The strings "6700" and "6900", and the first window IDs "1" and "111", reappear
                ' in the fabricated install response in PopulateAppointments.
                confirmList.Add(New ConfirmationType(scheduleWin, "6700", "1267", "Nothing"))

                ' A new list is needed because the previous one now belongs to the first
                ' confirmation.
                scheduleWin = New List(Of InstallWindowType)

                dCurrentDate = DateTime.Today
                If dCurrentDate.DayOfWeek <> DayOfWeek.Saturday AndAlso dCurrentDate.DayOfWeek <> DayOfWeek.Sunday Then
                    scheduleWin.Add(New InstallWindowType("111", dCurrentDate.ToShortDateString, "9", "Noon"))
                    scheduleWin.Add(New InstallWindowType("211", dCurrentDate.ToShortDateString, "Noon", "5 PM"))
                End If


                dCurrentDate = DateAndTime.Today()
                dCurrentDate = dCurrentDate.AddDays(1)
                If dCurrentDate.DayOfWeek <> DayOfWeek.Saturday AndAlso dCurrentDate.DayOfWeek <> DayOfWeek.Sunday Then
                    scheduleWin.Add(New InstallWindowType("311", dCurrentDate.ToShortDateString, "9", "Noon"))
                    scheduleWin.Add(New InstallWindowType("411", dCurrentDate.ToShortDateString, "Noon", "5 PM"))
                End If


                dCurrentDate = DateAndTime.Today()
                dCurrentDate = dCurrentDate.AddDays(2)
                If dCurrentDate.DayOfWeek <> DayOfWeek.Saturday AndAlso dCurrentDate.DayOfWeek <> DayOfWeek.Sunday Then
                    scheduleWin.Add(New InstallWindowType("511", dCurrentDate.ToShortDateString, "9", "Noon"))
                    scheduleWin.Add(New InstallWindowType("611", dCurrentDate.ToShortDateString, "Noon", "5 PM"))
                End If

                confirmList.Add(New ConfirmationType(scheduleWin, "6900", "7677676", "Nothing"))

                ' The fabricated response reuses the IDs just stored on the account, so both modes
                ' leave the same IDs behind.
                providerResponse = New WELRAVIOSubmitOrderResponse(accountmanagerObj.account.TrackingID, _
                                                                   accountmanagerObj.account.MSOID, _
                                                                   accountmanagerObj.account.AddressID, _
                                                                                               confirmList)
            End If 'eof if not live

            ' With no confirmations the order is left as loaded, and it is still saved below.
            If Not providerResponse.Confirmation Is Nothing Then
                Dim confirmationList As New List(Of IAffiliateOrder.IAffiliateOrderConfirmation)
                Dim cartDict As Dictionary(Of String, Object) = Session("AffiliateCatalogManager")
                Dim catalogManagerObj As New BLAffliateCatalogManager(cartDict)

                Dim cartItemsCatg As Enumerations.Category
                Dim itmID As String
                Dim confirmCategory As Enumerations.ScheduleType
                Dim bundleServices As BLBundle
                Dim isInternetSelected As Boolean
                Dim isTVSelected As Boolean
                Dim isPhoneSelected As Boolean
                Dim schedule As BLAffiliateSchedule
                Dim scheduleWinDict As Dictionary(Of String, IAffiliateOrder.IAffiliateScheduleWindow)

                Dim cart As BLShoppingCart = catalogManagerObj.ProductCatalog.Cart

                ' One order confirmation is produced per provider confirmation, in the response's
                ' order; GetSchedule's slot filling and the email's numbering follow that order.
                For Each confirm As ConfirmationType In providerResponse.Confirmation

                    'Get offerID and category:
                    'bundle or serviceplan

                    If cart.ContainsThisKey(String.Concat(CStr(Enumerations.ItemType.ServicePlan), confirm.OfferID)) Then

                        ' The key is the ServicePlan item-type number in text followed by the
                        ' provider's offer ID, the form ConvertToActualOfferID strips again; the
                        ' category is the cart item's own.
                        cartItemsCatg = cart.GetCartItemCategory(String.Concat(CStr(Enumerations.ItemType.ServicePlan), confirm.OfferID))
                        itmID = String.Concat(CStr(Enumerations.ItemType.ServicePlan), confirm.OfferID)
                    Else
                        ' Any offer without a service plan key in the cart is taken as a bundle
                        ' with a Bundle-prefixed key, whether or not the cart holds it.
                        cartItemsCatg = Enumerations.Category.Bundle
                        itmID = String.Concat(CStr(Enumerations.ItemType.Bundle), confirm.OfferID)
                    End If

                    'if cartItems are ServicePlan in WELRAVIO we will only get one confirm for one ScheduleType
                    'Determine schedule window for sp
                    confirmCategory = Nothing
                    Select Case cartItemsCatg
                        ' Cable, HSD and Telephoney plans get the Television, Internet and Phone
                        ' schedule types; the bundle loop below reads the categories the same way.
                        Case Enumerations.Category.HSD
                            confirmCategory = Enumerations.ScheduleType.Internet
                        Case Enumerations.Category.Telephoney
                            confirmCategory = Enumerations.ScheduleType.Phone
                        Case Enumerations.Category.Cable
                            confirmCategory = Enumerations.ScheduleType.Television
                        Case Else
                            'Determine schedule window for bundle
                            'conditional logic: if bundle contains internet or tv or phone than set the value of isinternetselected
                            isInternetSelected = False
                            isTVSelected = False
                            isPhoneSelected = False

                            ' The bundle is looked up in the catalog by its prefixed key and its
                            ' child plans' categories set the three flags, reset above for each
                            ' confirmation. For example, child plans HSD, Cable and Telephoney
                            ' give All, while only HSD and Cable give InternetAndTelevision.
                            If catalogManagerObj.ProductCatalog.Bundles.ContainsKey(itmID) Then
                                bundleServices = catalogManagerObj.ProductCatalog.Bundles(itmID)
                                For Each itm As BLServicePlan In bundleServices.Children.Values
                                    Select Case itm.Category
                                        Case Enumerations.Category.HSD
                                            isInternetSelected = True
                                        Case Enumerations.Category.Telephoney
                                            isPhoneSelected = True
                                        Case Enumerations.Category.Cable
                                            isTVSelected = True

                                    End Select

                                Next
                            End If

                            ' With fewer than two of the three service kinds in the bundle, or for
                            ' an offer that is no bundle of the catalog, no branch matches and
                            ' confirmCategory stays zero, as reset for each confirmation;
                            ' IdentifyConfirmations maps that to the bundle's.
                            If isInternetSelected = True And isTVSelected = True And isPhoneSelected = True Then
                                confirmCategory = Enumerations.ScheduleType.All
                            ElseIf isInternetSelected = True And isTVSelected = True Then
                                confirmCategory = Enumerations.ScheduleType.InternetAndTelevision
                            ElseIf isInternetSelected = True And isPhoneSelected = True Then
                                confirmCategory = Enumerations.ScheduleType.InternetAndPhone
                            ElseIf isTVSelected = True And isPhoneSelected = True Then
                                confirmCategory = Enumerations.ScheduleType.TelevisionAndPhone
                            End If
                    End Select

                    'Load confirmNumber and Type into the order object
                    scheduleWinDict = New Dictionary(Of String, IAffiliateOrder.IAffiliateScheduleWindow)
                    ' Reset per confirmation so one without install windows does not reuse the
                    ' previous confirmation's schedule.
                    schedule = Nothing

                    ' A confirmation with no install windows gets no schedule (Nothing).
                    If Not confirm.InstallWindow Is Nothing Then

                        For Each installWin As InstallWindowType In confirm.InstallWindow
                            ' Keyed by window ID; Dictionary.Add throws on a repeated ID, which
                            ' the catch below wraps as an ApplicationException.
                            scheduleWinDict.Add(installWin.InstallWindowID, New BLAffiliateScheduleWindow(installWin.InstallWindowID, _
                                                                           installWin.StartTime, installWin.EndTime, installWin.Date))

                        Next

                        ' The schedule type chosen above, zero for an undetermined bundle, is
                        ' passed together with the windows.
                        schedule = New BLAffiliateSchedule(confirmCategory, scheduleWinDict)
                    End If

                    ' The prefixed cart key is stored as OfferID and the cart category as
                    ' ConfirmationCategory; IdentifyConfirmations and PopulateAppointments find
                    ' confirmations by that category.
                    confirmationList.Add(New BLAffiliateOrderConfirmation(itmID, confirm.OrderConfirmationID, confirm.FollowUpMessage, _
                        schedule, cartItemsCatg))

                Next
                ' The new order replaces the previous one entirely, dropping any appointments it
                ' held.
                order = New BLAffiliateOrder(confirmationList)
            End If 'EOF If Not .Confirmation Is Nothing Then


            ' Saved even when the response had no confirmations.
            Me.SetSession("AffiliateOrderManager", ValuesForSetSession)

        Catch ex As ApplicationException

            ' ApplicationExceptions pass through unwrapped; anything else is wrapped with a
            ' message naming the response-to-order step.
            Throw ex

        Catch ex As Exception

            Throw New ApplicationException("Cannot build Order Object from provider response", ex)

        End Try

    End Sub

    ''' <summary>
    ''' Fills list with one entry per confirmation, keyed by the catalog name of its service plan or
    ''' bundle. With no order or confirmations loaded it returns early and leaves list as the caller
    ''' passed it; otherwise list is replaced by a new dictionary.
    ''' </summary>
    Public Overrides Sub GetConfirmationInfo(ByVal trackID As String, ByRef list As Dictionary(Of String, IConfirmation))
        Try

            PopulateLocalVariables(trackID)
            If order Is Nothing OrElse order.Confirmations Is Nothing Then
                Exit Sub
            End If

            Dim name As String = String.Empty
            Dim catalogMngrObj As New BLAffliateCatalogManager(Session("AffiliateCatalogManager"))
            Dim catalogObj As ICatalog = catalogMngrObj.ProductCatalog

            list = New Dictionary(Of String, IConfirmation)

            ' name is not reset per confirmation: an offer found in neither catalog collection
            ' reuses the previous name, or the empty string for the first, and a repeated name
            ' makes Add throw, which ends in the wrapped ApplicationException.
            For Each confirm As BLAffiliateOrderConfirmation In order.Confirmations

                'diff it is SP or BU
                If catalogObj.ServicePlans.ContainsKey(confirm.OfferID) Then
                    ' OfferID holds the prefixed cart key, the same form PopulateOrderFromResonse
                    ' uses to look up catalog bundles.
                    name = catalogObj.ServicePlans(confirm.OfferID).Name
                ElseIf catalogObj.Bundles.ContainsKey(confirm.OfferID) Then
                    name = catalogObj.Bundles(confirm.OfferID).Name
                End If

                list.Add(name, confirm.Confirmation)


            Next
        Catch ex As Exception

            Dim fault As ApplicationException = New ApplicationException("Cannot retrive Confirmation Information", ex)
            BLCommon.LogException(fault, Enumerations.ExceptionSeverity.Major)
            Throw fault
        End Try

    End Sub

    ''' <summary>
    ''' Returns the loaded order's confirmation list, or Nothing when there is no order in session;
    ''' failures are wrapped, logged and thrown.
    ''' </summary>
    Public Overrides Function GetOrderConfirmations(ByVal trackID As String) As Generic.List(Of IAffiliateOrder.IAffiliateOrderConfirmation)
        Try

            PopulateLocalVariables(trackID)

            If Not order Is Nothing Then
                Return order.Confirmations
            End If


        Catch ex As Exception

            Dim fault As ApplicationException = New ApplicationException("Cannot retrive Confirmations", ex)
            BLCommon.LogException(fault, Enumerations.ExceptionSeverity.Major)
            Throw fault
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' schedule1 and schedule2 are ByRef outputs that are only assigned, never cleared: a third
    ''' schedule overwrites schedule2, and if the caller passes a non-Nothing schedule1, every
    ''' schedule goes to schedule2.
    ''' </summary>
    Public Overrides Sub GetSchedule(ByVal trackingID As String, ByRef schedule1 As IAffiliateOrder.IAffiliateSchedule, ByRef schedule2 As IAffiliateOrder.IAffiliateSchedule)
        Try
            PopulateLocalVariables(trackingID)
            ' As the order manager's: a Cable (TV) and an HSD (Internet) plan share one
            ' InternetAndTelevision schedule holding the window IDs both offer, built once; any
            ' other confirmation gives its own schedule. Schedules fill schedule1 first and then
            ' schedule2, in the order of the confirmations.
            If Not order Is Nothing AndAlso Not order.Confirmations Is Nothing Then
                ' Set once the merged Internet and television schedule has been produced, so the
                ' second plan of the Cable/HSD pair contributes nothing.
                Dim blnSchedules As Boolean = False
                For Each confirm As BLAffiliateOrderConfirmation In order.Confirmations
                    Dim oSchedule As IAffiliateOrder.IAffiliateSchedule = confirm.Schedules
                    If confirm.ConfirmationCategory = Enumerations.Category.Cable OrElse confirm.ConfirmationCategory = Enumerations.Category.HSD Then
                        Dim otherCategory As Enumerations.Category = If(confirm.ConfirmationCategory = Enumerations.Category.Cable, Enumerations.Category.HSD, Enumerations.Category.Cable)
                        ' Find returns the first confirmation with the other category, or Nothing;
                        ' with no partner the plan's own schedule is used unchanged and the flag
                        ' stays False.
                        Dim other As IAffiliateOrder.IAffiliateOrderConfirmation = order.Confirmations.Find(Function(c) c.ConfirmationCategory = otherCategory)
                        If blnSchedules Then
                            oSchedule = Nothing
                        ElseIf Not other Is Nothing AndAlso Not oSchedule Is Nothing Then
                            ' Worked example: Cable windows 1, 21 and 31 with HSD windows 1, 31
                            ' and 41, Cable listed first, give a merged schedule holding windows 1
                            ' and 31, using the HSD confirmation's window objects.
                            Dim oScheduleWindowDict As New Dictionary(Of String, IAffiliateOrder.IAffiliateScheduleWindow)
                            For Each wnd As IAffiliateOrder.IAffiliateScheduleWindow In other.Schedules.ScheduleWindow.Values
                                If oSchedule.ScheduleWindow.ContainsKey(wnd.ID) Then oScheduleWindowDict.Add(wnd.ID, wnd)
                            Next
                            oSchedule = New BLAffiliateSchedule(Enumerations.ScheduleType.InternetAndTelevision, oScheduleWindowDict)
                            blnSchedules = True
                        End If
                    End If
                    ' Confirmations without a schedule, and the second plan of a Cable/HSD pair,
                    ' add nothing to either output.
                    If Not oSchedule Is Nothing Then
                        If schedule1 Is Nothing Then
                            schedule1 = oSchedule
                        Else
                            schedule2 = oSchedule
                        End If
                    End If
                Next
            End If

        Catch faultex As ApplicationException

            ' ApplicationExceptions, such as those raised by PopulateLocalVariables, are logged
            ' and rethrown unchanged.
            BLCommon.LogException(faultex, Enumerations.ExceptionSeverity.Major)
            Throw faultex
        Catch ex As Exception
            Dim fault As ApplicationException = New ApplicationException("Cannot populate schedules", ex)
            BLCommon.LogException(fault, Enumerations.ExceptionSeverity.Major)
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Sends the customer's chosen install windows for up to two schedule types and records the
    ''' confirmed appointments on the order. type1 and type2 are ScheduleType names in text, and
    ''' schedule1 and schedule2 the window IDs chosen for each. Returns True only in live mode when
    ''' the response's Exception flag is clear; outside live mode it returns False although
    ''' PopulateAppointments still runs.
    ''' </summary>
    Public Overrides Function SubmitSchedules(ByVal trackingID As String, ByVal type1 As String, ByVal schedule1 As List(Of String), _
        ByVal type2 As String, ByVal schedule2 As List(Of String)) As Boolean

        Try
            PopulateLocalVariables(trackingID)

            SubmitSchedules = False
            ' With no loaded order nothing is sent, and False is returned after the session save.
            If Not order Is Nothing AndAlso Not order.Confirmations Is Nothing Then
                Dim provider As IRalmeTec = CType(Activator.GetObject(GetType(IRalmeTec), System.Web.HttpContext.Current.Application.Item("RemoteURL_RalmeTec")), IRalmeTec)

                Dim scheduleInstallRequest As WELRAVIOScheduleInstallRequest
                Dim scheduleInstallResponse As WELRAVIOScheduleInstallResponse

                Dim offers As List(Of EntityWELRAVIOServices.OfferOrderTypeWELRAVIOScheduleInstall)

                Dim accountmanagerObj As New BLAccountManager(Session("AccountManager"))
                Dim accountobj As BLAccount = accountmanagerObj.account
                'Populate OfferOrderTypeWELRAVIOScheduleInstall
                offers = PopulateGwyScheduleOffers(type1, schedule1, type2, schedule2)
                ' The tracking, MSO and address IDs come from the account as
                ' PopulateOrderFromResonse stored them.
                scheduleInstallRequest = New WELRAVIOScheduleInstallRequest(offers, accountobj.TrackingID, accountobj.MSOID, accountobj.AddressID)
                scheduleInstallResponse = provider.ScheduleInstall(scheduleInstallRequest)

                If LIVE Then
                    ' A failed live response is logged with its message and returns False before
                    ' appointments are recorded or the order is saved.
                    If scheduleInstallResponse.Exception Then
                        BLCommon.LogException(New ApplicationException("Order Manager: Submit Schedule failed to submit schedule for WELRAVIO tracking id " & accountobj.TrackingID.ToString & _
                        " Inner Exception " & scheduleInstallResponse.ExceptionMessage), Enumerations.ExceptionSeverity.Major)
                        Return False
                    Else
                        SubmitSchedules = True
                    End If

                End If
                ' Runs in both modes; outside live mode it ignores this response and builds its
                ' own.
                PopulateAppointments(scheduleInstallResponse)

            End If

            ' Saved also when no order was loaded, in which case Nothing is stored under "order".
            Me.SetSession("AffiliateOrderManager", ValuesForSetSession)

            Return SubmitSchedules

        Catch ex As ApplicationException
            BLCommon.LogException(ex, Enumerations.ExceptionSeverity.Major)
            Throw ex

        Catch ex As Exception
            Dim fault As ApplicationException = New ApplicationException("Cannot submit installation schedules ", ex)
            BLCommon.LogException(fault, Enumerations.ExceptionSeverity.Major)
            Throw fault
        End Try

    End Function

    ''' <summary>
    ''' Builds one schedule-install offer per confirmation matched by each type name, each carrying
    ''' the whole window list chosen for that type; a pair is skipped when its type or list is
    ''' Nothing. For example, "InternetAndTelevision" with windows "1" and "31" gives two offers,
    ''' for the HSD and the Cable confirmation, each holding both windows. Each type must match
    ''' confirmations present in the order, since a Nothing entry from IdentifyConfirmations fails
    ''' when its OfferID is read.
    ''' </summary>
    Private Function PopulateGwyScheduleOffers(ByVal type1 As String, ByVal schedule1 As List(Of String), _
                                               ByVal type2 As String, ByVal schedule2 As List(Of String)) As List(Of EntityWELRAVIOServices.OfferOrderTypeWELRAVIOScheduleInstall)

        'create list based on the two schedules

        Try

            Dim offers As New List(Of EntityWELRAVIOServices.OfferOrderTypeWELRAVIOScheduleInstall)
            Dim itemsChoice As List(Of EntityWELRAVIOServices.ItemsChoiceType)
            Dim offer As EntityWELRAVIOServices.OfferOrderTypeWELRAVIOScheduleInstall
            Dim confirms As List(Of BLAffiliateOrderConfirmation)


            If Not schedule1 Is Nothing AndAlso Not type1 Is Nothing Then
                confirms = IdentifyConfirmations(type1)
                For Each confirm As BLAffiliateOrderConfirmation In confirms

                    ' Window IDs are sent as the caller gave them; the offer ID is the
                    ' confirmation's stored cart key with its prefix removed, and the number is
                    ' the confirmation the provider returned.
                    itemsChoice = New List(Of EntityWELRAVIOServices.ItemsChoiceType)

                    ' One InstallWindowID marker is added per selected slot, so the two lists stay
                    ' parallel. For example, two slots give two markers.
                    For count As Integer = 0 To schedule1.Count - 1

                        'SET ITEM CHOICE TO INSTALLWINDOWID
                        itemsChoice.Add(EntityWELRAVIOServices.ItemsChoiceType.InstallWindowID)

                    Next

                    'create offer object and add onto the offers list.
                    offer = New EntityWELRAVIOServices.OfferOrderTypeWELRAVIOScheduleInstall(schedule1, itemsChoice, _
                                        ConvertToActualOfferID(confirm.OfferID), confirm.Confirmation.Number)
                    offers.Add(offer)
                Next

            End If

            ' Handled like the first pair, so offers for type2 follow those for type1 in the
            ' request.
            If Not schedule2 Is Nothing AndAlso Not type2 Is Nothing Then
                confirms = IdentifyConfirmations(type2)
                For Each confirm As BLAffiliateOrderConfirmation In confirms

                    itemsChoice = New List(Of EntityWELRAVIOServices.ItemsChoiceType)

                    For count As Integer = 0 To schedule2.Count - 1

                        'SET ITEM CHOICE TO INSTALLWINDOWID
                        itemsChoice.Add(EntityWELRAVIOServices.ItemsChoiceType.InstallWindowID)

                    Next

                    'create offer object and add onto the offers list.
                    offer = New EntityWELRAVIOServices.OfferOrderTypeWELRAVIOScheduleInstall(schedule2, itemsChoice, _
                                        ConvertToActualOfferID(confirm.OfferID), confirm.Confirmation.Number)
                    offers.Add(offer)

                Next

            End If


            Return offers

        Catch ex As Exception

            Dim fault As ApplicationException = New ApplicationException("Error populating provider request", ex)
            BLCommon.LogException(fault, Enumerations.ExceptionSeverity.Major)
            Throw ex

        End Try

    End Function

    ''' <summary>
    ''' Maps a ScheduleType name to the confirmations it covers by searching the loaded order by
    ''' each confirmation's category. order must already be loaded, since this public method does
    ''' not call PopulateLocalVariables; a category with no confirmation adds Nothing to the result
    ''' rather than being left out.
    ''' </summary>
    Public Function IdentifyConfirmations(ByVal type As String) As List(Of BLAffiliateOrderConfirmation)
        Dim confirms As New List(Of BLAffiliateOrderConfirmation)

        ' The type arrives as an enum name in text, such as "Internet". Any text that matches no
        ' case falls to Else and takes the bundle's confirmation.
        Select Case type
            Case Enumerations.ScheduleType.Internet.ToString
                ' Each confirmation is found by the category it carries: an HSD plan's for
                ' Internet, a Cable plan's for Television, a Telephoney plan's for Phone and the
                ' bundle's (Category.Bundle) for the rest.
                confirms.Add(CType(order.Confirmations.Find(Function(c) c.ConfirmationCategory = Enumerations.Category.HSD), BLAffiliateOrderConfirmation))

            Case Enumerations.ScheduleType.Phone.ToString
                confirms.Add(CType(order.Confirmations.Find(Function(c) c.ConfirmationCategory = Enumerations.Category.Telephoney), BLAffiliateOrderConfirmation))

            Case Enumerations.ScheduleType.Television.ToString
                confirms.Add(CType(order.Confirmations.Find(Function(c) c.ConfirmationCategory = Enumerations.Category.Cable), BLAffiliateOrderConfirmation))

            ' Internet and television together yield two confirmations, one for each plan.
            ' Internet with phone, and television with phone, yield only the bundle's.
            Case Enumerations.ScheduleType.InternetAndTelevision.ToString
                confirms.Add(CType(order.Confirmations.Find(Function(c) c.ConfirmationCategory = Enumerations.Category.HSD), BLAffiliateOrderConfirmation))
                confirms.Add(CType(order.Confirmations.Find(Function(c) c.ConfirmationCategory = Enumerations.Category.Cable), BLAffiliateOrderConfirmation))

            Case Enumerations.ScheduleType.InternetAndPhone.ToString
                confirms.Add(CType(order.Confirmations.Find(Function(c) c.ConfirmationCategory = Enumerations.Category.Bundle), BLAffiliateOrderConfirmation)) 'Bundle

            Case Enumerations.ScheduleType.TelevisionAndPhone.ToString
                confirms.Add(CType(order.Confirmations.Find(Function(c) c.ConfirmationCategory = Enumerations.Category.Bundle), BLAffiliateOrderConfirmation)) 'Bundle

            Case Else

                confirms.Add(CType(order.Confirmations.Find(Function(c) c.ConfirmationCategory = Enumerations.Category.Bundle), BLAffiliateOrderConfirmation)) 'Bundle

        End Select

        Return confirms
    End Function

    ''' <summary>
    ''' Records the provider's install confirmations. First the account's tracking, MSO and address
    ''' IDs are replaced from the response and saved. Then, for each confirmed window, the order
    ''' confirmation is found by its offer's category and receives a BLAffiliateInstallation built
    ''' from that schedule window. Any failure is wrapped as an ApplicationException.
    ''' </summary>
    Private Sub PopulateAppointments(ByVal pResponse As EntityWELRAVIOServices.WELRAVIOScheduleInstallResponse)
        Dim accountmanagerObj As New BLAccountManager(Session("AccountManager"))
        Dim accountobj As BLAccount = accountmanagerObj.account
        Dim appointment As BLAffiliateInstallation
        Dim schedule As IAffiliateOrder.IAffiliateScheduleWindow
        Dim category As Enumerations.Category

        Try


            'fake response for creating order since webservices not open
            If Not LIVE Then
                ' The fabricated response reuses the strings "6700", "6900", "1" and "111" from
                ' the fabricated order response; windows "1" and "111" exist there only when the
                ' order was built on a weekday.
                Dim confirmList As New List(Of InstallWindowConfirmationType)

                confirmList.Add(New InstallWindowConfirmationType("6700", "256343767", "1", "No Message"))
                confirmList.Add(New InstallWindowConfirmationType("6900", "25634324", "111", "No Message"))
                pResponse = New WelravioScheduleInstallResponse(confirmList, accountobj.TrackingID, accountobj.MSOID, accountobj.AddressID)
            End If

            ' In the fabricated case these are the account's own IDs, so the assignments leave
            ' them unchanged.
            accountobj.TrackingID = pResponse.TrackingID
            accountobj.MSOID = pResponse.MSOID
            accountobj.AddressID = pResponse.AddressID

            'Update accountmanager in session since we need to have the new trackingID
            Me.SetSession("AccountManager", accountmanagerObj.ValuesForSetSession)

            ' Now populate affiliate order appointments

            For Each Confirmation As InstallWindowConfirmationType In pResponse.InstallWindowConfirmation

                Dim catalogManagerObj As New BLAffliateCatalogManager(Session("AffiliateCatalogManager"))
                With Confirmation
                    ' The category picks the confirmation that receives the appointment: a service
                    ' plan key gives the cart item's category, and any other offer ID is treated
                    ' as a bundle.
                    If catalogManagerObj.ProductCatalog.Cart.CartItems.ContainsKey(String.Concat(CStr(Enumerations.ItemType.ServicePlan), .OfferID)) Then
                        category = CType(catalogManagerObj.ProductCatalog.Cart, BLShoppingCart).GetCartItemCategory(String.Concat(CStr(Enumerations.ItemType.ServicePlan), .OfferID))
                    ElseIf catalogManagerObj.ProductCatalog.Cart.CartItems.ContainsKey(String.Concat(CStr(Enumerations.ItemType.Bundle), .OfferID)) Then
                        ' A bundle key and an unknown offer both map to Bundle, matching how
                        ' PopulateOrderFromResonse categorized them.
                        category = Enumerations.Category.Bundle
                    Else
                        category = Enumerations.Category.Bundle
                    End If

                    ' The confirmation is the one carrying the offer's category, as in
                    ' IdentifyConfirmations. An offer ID that matches neither a service plan key
                    ' nor a bundle key was filed as Bundle, as the order was built.
                    Dim confirm As BLAffiliateOrderConfirmation = CType(order.Confirmations.Find(Function(c) c.ConfirmationCategory = category), BLAffiliateOrderConfirmation)
                    ' Find returns the first confirmation of the category, so when two share one,
                    ' such as two bundles, only the first receives appointments.
                    appointment = confirm.Appointment

                    'Get iAffiliate schedule
                    schedule = confirm.Schedules.ScheduleWindow(.InstallWindowID)

                    'Load confirmNumber and Type into the order object
                    appointment = New BLAffiliateInstallation(.InstallWindowID, .InstallConfirmationID, _
                        .FollowUpMessage, schedule.ScheduleDate, schedule.StartTime, schedule.EndTime)

                    ' The confirmed window ID must be among the confirmation's schedule windows,
                    ' otherwise the lookup fails and is wrapped below; a confirmation with several
                    ' confirmed windows keeps only the last appointment.
                    confirm.Appointment = appointment

                End With

            Next

            ' The order, now carrying its appointments, is saved once after the loop.
            Me.SetSession("AffiliateOrderManager", ValuesForSetSession)


        Catch ex As Exception

            Throw New ApplicationException("Error populating Appointment object", ex)

        End Try

    End Sub

    ''' <summary>
    ''' Returns the appointments recorded by SubmitSchedules, keyed by the type of each
    ''' confirmation's schedule. Once the order is loaded, list is replaced by a new dictionary,
    ''' empty when there is no order. Two confirmations whose schedules share a type make Add throw,
    ''' which is wrapped, logged and thrown.
    ''' </summary>
    Public Overrides Sub GetAppointments(ByVal trackingID As String, ByRef list As Generic.Dictionary(Of Enumerations.ScheduleType, IAffiliateOrder.IAffiliateAppointment))
        Try

            PopulateLocalVariables(trackingID)

            list = New Generic.Dictionary(Of Enumerations.ScheduleType, IAffiliateOrder.IAffiliateAppointment)

            If Not order Is Nothing AndAlso Not order.Confirmations Is Nothing Then

                For Each confirmation As BLAffiliateOrderConfirmation In order.Confirmations
                    If Not confirmation.Appointment Is Nothing Then
                        ' A confirmation with an appointment always has a schedule, since
                        ' PopulateAppointments builds appointments from its schedule windows.
                        list.Add(confirmation.Schedules.Type, confirmation.Appointment)
                    End If
                Next

            End If

            Me.SetSession("AffiliateOrderManager", ValuesForSetSession)

        Catch faultex As ApplicationException

            BLCommon.LogException(faultex, Enumerations.ExceptionSeverity.Major)
            Throw faultex

        Catch ex As Exception
            Dim fault As ApplicationException = New ApplicationException("Cannot retrive Appointments", ex)
            BLCommon.LogException(fault, Enumerations.ExceptionSeverity.Major)
            Throw fault

        End Try
    End Sub
    ''' <summary>
    ''' Empties the cart in the session catalog and saves the catalog back; the loaded order is not
    ''' changed. Failures are logged at Debug severity rather than Major before being thrown.
    ''' </summary>
    Public Overrides Sub ClearShoppingCart(ByVal trackingID As String)
        Try
            PopulateLocalVariables(trackingID)
            Dim catalogManagerObj As New BLAffliateCatalogManager(Session("AffiliateCatalogManager"))
            Dim catlog As BLProductCatalog = catalogManagerObj.ProductCatalog
            catlog.ClearCart()
            Me.SetSession("AffiliateCatalogManager", catalogManagerObj.ValuesForSetSession)
        Catch ex As Exception
            Dim fault As ApplicationException = New ApplicationException("Cannot Clear cart", ex)
            BLCommon.LogException(fault, Enumerations.ExceptionSeverity.Debug)
            Throw fault
        End Try

    End Sub
    ''' <summary>
    ''' Fills the order confirmation email template with account, order and cart details and sends
    ''' it through the remote support provider. Returns False when the account has no email address
    ''' or anything throws; errors are logged at Debug and never rethrown. Returns True otherwise,
    ''' including when the template is empty and nothing is sent.
    ''' </summary>
    Public Overrides Function SendOrderConfirmationEmail(ByVal trackingID As String) As Boolean
        Dim confirm As IAffiliateOrder.IAffiliateOrderConfirmation
        Dim itemslist, fromEmailAddress As String
        Dim subject As String = "Your Contoso Order Confirmation Information"
        Dim toEmailAddress As String = String.Empty
        Dim confirmCategory As Enumerations.Category
        Dim bodyBuilder As Text.StringBuilder = New Text.StringBuilder()
        Dim builderOK As Boolean

        Try

            PopulateLocalVariables(trackingID)

            ' DirectCast requires the application item to be a String or Nothing.
            fromEmailAddress = DirectCast(System.Web.HttpContext.Current.Application.Item("ORDER_EMAIL_SENDER"), String)
            Dim accountDict As Object = Session("AccountManager")
            Dim accountmanagerObj As New BLAccountManager(accountDict)
            Dim accountObj As IAccount = accountmanagerObj.account
            Dim catalogManagerObj As New BLAffliateCatalogManager(Session("AffiliateCatalogManager"))
            Dim catalog As ICatalog = catalogManagerObj.ProductCatalog

            ' An empty email collection is logged and returns False; a Nothing collection throws
            ' on Count and ends in the catch, which also returns False.
            If accountObj.Person.Email.Count = 0 Then
                BLCommon.LogException(New ApplicationException("Email information is not available"), Enumerations.ExceptionSeverity.Debug)
                SendOrderConfirmationEmail = False
                Exit Function
            End If

            If accountObj.Person.Email Is Nothing OrElse accountObj.Person.Email.Count = 0 Then
                SendOrderConfirmationEmail = False
                Exit Function
            End If
            ' The last address marked primary wins; with none marked, the first address in the
            ' collection is used.
            For Each accountEmail As IAccount.IMember.IEmail In accountObj.Person.Email
                If accountEmail.IsPrimary Then
                    toEmailAddress = accountEmail.MailID
                End If
            Next
            If toEmailAddress.Equals(String.Empty) Then
                toEmailAddress = accountObj.Person.Email.Item(0).MailID
            End If

            'subject for the email
            subject = "Your Order Confirmation Information"
            Dim contentManagerObj As New BLContentManager(Session("ContentManager"))
            ' The template is fetched under "affiliate:orderconfirmationemail" for the Affiliate
            ' owner type; when it is Nothing or empty, no email is built or sent.
            Dim broadbandOrderEmailString As String = contentManagerObj.GetContent(trackingID, "affiliate:orderconfirmationemail", "1", Enumerations.OwnerType.Affiliate.ToString)

            If Not broadbandOrderEmailString Is Nothing AndAlso Not broadbandOrderEmailString = String.Empty Then

                'populate the html in the buildmessageobject
                bodyBuilder = New Text.StringBuilder(broadbandOrderEmailString)

                ' Each brace placeholder is replaced wherever it occurs; the billing placeholders
                ' fall back to the service address when no billing address is stored.
                With accountObj
                    bodyBuilder.Replace("{FirstName}", .Person.FirstName)
                    bodyBuilder.Replace("{LastName}", .Person.LastName)
                    With .Address
                        bodyBuilder.Replace("{Street}", .Street1)
                        bodyBuilder.Replace("{Apt}", .Street2)
                        bodyBuilder.Replace("{City}", .City)
                        bodyBuilder.Replace("{State}", .State)
                        bodyBuilder.Replace("{Zip}", .Zip)
                    End With
                    If Not .BillingAddress Is Nothing Then
                        With .BillingAddress
                            bodyBuilder.Replace("{BillStreet}", .Street1)
                            bodyBuilder.Replace("{BillApt}", .Street2)
                            bodyBuilder.Replace("{BillCity}", .City)
                            bodyBuilder.Replace("{BillState}", .State)
                            bodyBuilder.Replace("{BillZip}", .Zip)
                        End With
                    Else
                        With .Address
                            bodyBuilder.Replace("{BillStreet}", .Street1)
                            bodyBuilder.Replace("{BillApt}", .Street2)
                            bodyBuilder.Replace("{BillCity}", .City)
                            bodyBuilder.Replace("{BillState}", .State)
                            bodyBuilder.Replace("{BillZip}", .Zip)
                        End With
                    End If

                End With

                ' The order date is the server's local date when the email is built, not when the
                ' order was placed.
                bodyBuilder.Replace("{OrderMonth}", Now.Month.ToString)
                bodyBuilder.Replace("{OrderDay}", Now.Day.ToString)
                bodyBuilder.Replace("{OrderYear}", Now.Year.ToString)

                ' Without a loaded order, a fixed notice is appended after the template body
                ' instead of a product table, and {Items} is left in place.
                If Not order Is Nothing AndAlso Not order.Confirmations Is Nothing Then
                    Dim confirmIncrement As Int32 = 1

                    ' The product table is built separately and replaces {Items} once every
                    ' confirmation has added its rows.
                    Dim confirmTable As Text.StringBuilder = New Text.StringBuilder("<table width=""100%"">")
                    For Each checkConfirm As BLAffiliateOrderConfirmation In order.Confirmations

                        confirmCategory = checkConfirm.ConfirmationCategory
                        If Not order.Confirmations Is Nothing Then
                            If order.Confirmations.Count > 0 Then
                                ' Inside the loop the list always has at least one element, so
                                ' confirm becomes each confirmation in turn.
                                confirm = checkConfirm

                            End If
                        End If

                        If Not confirm Is Nothing Then

                            ' StringBuilder.Replace changes every occurrence at once, so only the
                            ' first confirmation's number fills {ConfirmationNumber}; later passes
                            ' find no placeholder left.
                            bodyBuilder.Replace("{ConfirmationNumber}", confirm.Confirmation.Number)
                            Dim confirmCurrent As BLAffiliateOrderConfirmation
                            confirmCurrent = confirm
                            'diff if it is SP or BU
                            If confirmCategory = Enumerations.Category.Bundle Then

                                ' The bundle row is followed by rows for the selected
                                ' customizations of each child plan, added by FindCustomizations.
                                If catalog.Bundles.ContainsKey(confirmCurrent.OfferID) Then
                                    Dim bundle As BLBundle = CType(catalog.Bundles(confirmCurrent.OfferID), BLBundle)
                                    itemslist = bundle.Name
                                    ' Prices use the current culture's currency format.
                                    confirmTable.Append("<tr><td align=right>" & itemslist & "</td> <td align=right>" & String.Format("{0:C}", bundle.Price) & "</td></tr>")
                                    For Each sp As BLServicePlan In bundle.Children.Values
                                        FindCustomizations(sp, confirmTable)
                                    Next

                                End If
                            Else
                                If catalog.ServicePlans.ContainsKey(confirmCurrent.OfferID) Then
                                    Dim servicePlan As BLServicePlan = CType(catalog.ServicePlans(confirmCurrent.OfferID), BLServicePlan)
                                    itemslist = servicePlan.Name
                                    confirmTable.Append("<tr><td align=right>" & itemslist & "</td> <td align=right>" & String.Format("{0:C}", servicePlan.Price) & "</td></tr>")
                                    FindCustomizations(servicePlan, confirmTable)
                                End If
                            End If
                            ' Placeholders are numbered from 1 in confirmation order, so the
                            ' second confirmation fills {Product2}, {SD2} and {ST2}; itemslist is
                            ' not reset, so an offer missing from the catalog repeats the previous
                            ' product name.
                            bodyBuilder.Replace("{Product" & confirmIncrement.ToString & "}", itemslist)

                            ' Install date and start time are filled only for confirmations with
                            ' an appointment; the rest are blanked below.
                            If Not confirmCurrent.Appointment Is Nothing Then
                                bodyBuilder.Replace("{SD" & confirmIncrement.ToString & "}", confirmCurrent.Appointment.InstallDate)
                                bodyBuilder.Replace("{ST" & confirmIncrement.ToString & "}", confirmCurrent.Appointment.StartTime)
                            End If
                            confirmIncrement = confirmIncrement + 1
                        End If
                    Next
                    confirmTable.Append("</table>")
                    bodyBuilder.Replace("{Items}", confirmTable.ToString)
                Else
                    bodyBuilder.Append("We need more information to finish your order")
                    bodyBuilder.Append(vbNewLine)
                    bodyBuilder.Append("A Customer Care Representative will chat with you in just a moment.")
                    bodyBuilder.Append(vbNewLine)
                    bodyBuilder.Append("If you experience any difficulties, please call us at 1-800-555-0100")
                    bodyBuilder.Append(vbNewLine)

                End If

                ' Clears any of numbers 1 to 3 still unfilled, so with two confirmations
                ' {Product3}, {SD3} and {ST3} become empty; placeholders numbered above 3 are not
                ' touched.
                For i As Integer = 1 To 3
                    bodyBuilder.Replace("{Product" & i.ToString & "}", String.Empty)
                    bodyBuilder.Replace("{SD" & i.ToString & "}", String.Empty)
                    bodyBuilder.Replace("{ST" & i.ToString & "}", String.Empty)
                Next
                ' Totals are read from the cart when the email is built, so clearing the cart
                ' beforehand changes them.
                bodyBuilder.Replace("{MonthlyTotal}", String.Format("{0:C}", catalog.Cart.MonthlyTotal))
                bodyBuilder.Replace("{OneTimeTotal}", String.Format("{0:C}", catalog.Cart.OneTimeTotal))
                bodyBuilder.Replace("{GrandTotal}", String.Format("{0:C}", catalog.Cart.GrandTotal))
                ' Another remoting proxy, for the support provider's URL in application state; the
                ' body sent is the finished template with the HTML table built above.
                Dim supportProvider As ISupportProvider = CType(Activator.GetObject(GetType(ISupportProvider), System.Web.HttpContext.Current.Application.Item("RemoteURL_SupportProvider")), ISupportProvider)
                supportProvider.SendEMail(fromEmailAddress, toEmailAddress, subject, bodyBuilder.ToString, True)
            End If
            ' Also reached when no template was found, so True does not mean an email was sent.
            builderOK = True

            Return builderOK
        Catch ex As Exception

            ' Errors are logged at Debug and turned into a False result; they never reach the
            ' caller.
            Dim fault As ApplicationException = New ApplicationException("Cannot send Order Confirmation Email", ex)
            BLCommon.LogException(fault, Enumerations.ExceptionSeverity.Debug)
            SendOrderConfirmationEmail = False
        End Try

    End Function

    ''' <summary>
    ''' Appends one HTML row per selected customization of a service plan. A feature without
    ''' children gets a row when it is selected and of type GroupOther. For a feature with children,
    ''' each selected child not billed one-time gets a row if it is GroupOther, or if it is an
    ''' ItemChoice in the HardwareIS, TVOptions, SecondCordless or ExtTV category.
    ''' </summary>
    Private Sub FindCustomizations(ByVal sp As BLServicePlan, ByVal itemsContent As Text.StringBuilder)

        For Each feature As BLFeature In sp.Features.Values

            If feature.Children Is Nothing OrElse feature.Children.Count = 0 Then

                'Only if the selected array ONLY has groupother and UnitSP
                If feature.ISSelected AndAlso feature.FeatureType = Enumerations.FeatureType.GroupOther Then
                    itemsContent.Append("<tr><td align=right>" & feature.Name & "</td> <td align=right>" & String.Format("{0:C}", feature.Price) & "</td></tr>")
                End If
            Else


                For Each choice As BLFeature In feature.Children.Values

                    ' One-time choices are left out of the table whatever their type.
                    If choice.ISSelected AndAlso choice.PriceFrequency <> Enumerations.BLPriceFrequency.OneTime Then
                        If choice.FeatureType = Enumerations.FeatureType.GroupOther Then
                            itemsContent.Append("<tr><td align=right>" & choice.Name & "</td> <td align=right>" & String.Format("{0:C}", choice.Price) & "</td></tr>")

                        ElseIf choice.FeatureType = Enumerations.FeatureType.ItemChoice Then
                            Select Case choice.FeatureCategory
                                ' ItemChoice entries in any other category get no row, even when
                                ' selected and recurring.
                                Case Enumerations.FeatureCategory.HardwareIS, Enumerations.FeatureCategory.TVOptions, Enumerations.FeatureCategory.SecondCordless, Enumerations.FeatureCategory.ExtTV
                                    itemsContent.Append("<tr><td align=right>" & choice.Name & "</td> <td align=right>" & String.Format("{0:C}", choice.Price) & "</td></tr>")

                            End Select

                        End If

                    End If
                Next
            End If
        Next


    End Sub

    'this function converts a formatted OfferID to the actual offerID.
    Private Shared Function ConvertToActualOfferID(ByVal offerID As String) As String

        ' Removes as many leading characters as the ServicePlan enum value has digits, the prefix
        ' cart keys carry; with a one-digit value, that digit followed by "555" gives "555".
        ' Bundle keys go through the same cut, which matches their prefix only when the Bundle
        ' value has as many digits.
        Dim index As Integer = Enumerations.ItemType.ServicePlan
        Return offerID.Substring(index.ToString().Length)

    End Function

    'this function converts a formatted choiceID to the actual choiceID.
    Private Shared Function ConvertToActualChoiceID(ByVal id As String) As String

        ' Removes two more characters than the PSelect group value has digits; with a two-digit
        ' value, for example, the first four characters go, and a shorter ID makes Substring
        ' throw.
        Dim index As Integer = Enumerations.FeatureGroup.PSelect
        Return id.Substring(index.ToString().Length + 2)

    End Function


End Class
