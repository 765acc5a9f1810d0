' Drives a customer's order through a remote order provider and keeps the result in the web
' session. SubmitOrder turns the cart of the current catalog manager into a submit request and
' calls the provider through a .NET Remoting proxy. PopulateOrderFromResonse then turns the reply
' into a BLOrder whose confirmations are keyed by category. GetSchedule, SubmitSchedules and
' PopulateAppointments offer install windows, send the chosen ones and attach the confirmed
' appointments. Public entry points first reload the order from the "OrderManager" session entry
' through PopulateLocalVariables, and several write it back with SetSession, so state carries
' across requests only through the session; the account's affiliate ID picks the regular or
' affiliate catalog manager, and the LIVE flag swaps in fixed test replies.
Imports DraviVio.CommonEntities.Library
Imports DraviVio.CommonEntities.Library.Enumerations
Imports DraviVio.CommonEntities.Library.EntityWELRAVIOServices
Imports DraviVio.CommonEntities.Library.EntityEBSServices
Imports System.Text
Imports System.Web
''' <summary>
''' Overrides the order operations of OrderClient; the order lives in the order field and reaches
''' the session only through ValuesForSetSession.
''' </summary>
Public Class BLOrderManager
    Inherits OrderClient

#Region "Data Members"
    ''' <summary>
    ''' True only when the application value "LIVE" equals the string "true"; while False, the
    ''' provider's exception flags are ignored and fixed confirmations, windows and appointments
    ''' replace the provider's replies.
    ''' </summary>
    Private LIVE As Boolean = False
    ''' <summary>
    ''' Holds the confirmations keyed by category; it is Nothing until a session copy is loaded or a
    ''' provider response is turned into confirmations.
    ''' </summary>
    Private order As BLOrder
    Private configdata_welravio As Xml.XmlNode

#End Region

#Region "Constructors"
    ''' <summary>
    ''' The comparison goes through Object.Equals on the stored value, so it is case-sensitive:
    ''' "True" or "TRUE" leave LIVE False.
    ''' </summary>
    Public Sub New()
        If System.Web.HttpContext.Current.Application("LIVE").Equals("true") Then
            LIVE = True
        Else
            LIVE = False
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds an instance from the dictionary produced by ValuesForSetSession. LIVE is read only
    ''' when the "order" entry exists and is not Nothing; otherwise both fields keep their defaults,
    ''' so such an instance reports LIVE as False.
    ''' </summary>
    Public Sub New(ByVal DictionaryOfVariables As Dictionary(Of String, Object))
        If DictionaryOfVariables.ContainsKey("order") Then
            If Not DictionaryOfVariables("order") Is Nothing Then
                ' DirectCast throws InvalidCastException when the stored object is not a BLOrder,
                ' and PopulateLocalVariables reports that as an ApplicationException.
                order = DirectCast(DictionaryOfVariables("order"), BLOrder)
                If System.Web.HttpContext.Current.Application("LIVE").Equals("true") Then
                    LIVE = True
                Else
                    LIVE = False
                End If
            End If
        End If
    End Sub
#End Region

#Region "Properties"

    ''' <summary>
    ''' Packs the order under the key "order", the single key the dictionary constructor reads back;
    ''' each call builds a new dictionary, which callers hand straight to SetSession.
    ''' </summary>
    Public ReadOnly Property ValuesForSetSession() As Dictionary(Of String, Object)
        Get
            Return New Dictionary(Of String, Object) From {{"order", order}}
        End Get
    End Property

#End Region

#Region "Local Methods"

    ''' <summary>
    ''' Public operations call this first with the tracking ID so that state saved by an earlier
    ''' request is visible: the "OrderManager" session entry is rebuilt into a temporary instance
    ''' purely to read its order. When the entry is missing, the order field is left as it is. Any
    ''' failure, including a session value that is not a Dictionary(Of String, Object), is wrapped
    ''' in an ApplicationException.
    ''' </summary>
    Protected Overrides Sub PopulateLocalVariables(ByVal trackingID As String)
        Try
            MyBase.TrackingID = trackingID
            Dim dict As Object = Session("OrderManager")
            If Not dict Is Nothing Then
                Dim om As New BLOrderManager(DirectCast(dict, Dictionary(Of String, Object)))
                Me.order = om.order
            End If

        Catch ex As Exception
            Throw New ApplicationException("Cannt load values from Session", ex)
        End Try
    End Sub
#End Region

#Region " Methods and Functions"

    ''' <summary>
    ''' Returns whatever SendOrderToProvider returns. An ApplicationException is logged and rethrown
    ''' unchanged, while any other exception is wrapped before logging, so callers only see
    ''' ApplicationException.
    ''' </summary>
    Public Overrides Function SubmitOrder(ByVal trackingID As String) As Boolean
        Dim blnReturn As Boolean
        Try
            PopulateLocalVariables(trackingID)

            'Send the request to provider
            blnReturn = SendOrderToProvider()
            Return blnReturn

        Catch ae As ApplicationException
            BLCommon.LogException(ae, ExceptionSeverity.Failure)
            Throw ae
        Catch ex As Exception
            Dim appEX = New ApplicationException("Cannot submit Order", ex)
            BLCommon.LogException(appEX, ExceptionSeverity.Failure)
            Throw appEX
        Finally
            ' Runs after success, a False result or an exception alike. The account is reloaded
            ' from the session here, after the provider call, so the copy saved back includes any
            ' identifiers written by PopulateOrderFromResonse and has the SSN blanked.
            Dim amgr As New BLAccountManager(Session("AccountManager"))
            'We dont have logic here to check the customer mactch. So, make sure Customer Info never stores SSN info in session
            amgr.account.SSN = String.Empty
            SetSession("AccountManager", amgr.ValuesForSetSession)

            ' The cart of the catalog manager matching the account's affiliate ID is flagged
            ' OrderSubmitted and saved back, even when the submission failed or threw.
            If (amgr.account.AffliateID = CommonEntities.Library.Common.m_RENNOTOR_AFFLIATE_ID) Then
                Dim cmgr As BLCatalogManager = New BLCatalogManager(Session("CatalogManager"))
                DirectCast(cmgr.ProductCatalog.Cart, BLShoppingCart).OrderSubmitted = True
                SetSession("CatalogManager", cmgr.ValuesForSetSession)
            Else
                Dim cmgrAffiliate As BLAffliateCatalogManager = New BLAffliateCatalogManager(Session("AffiliateCatalogManager"))
                DirectCast(cmgrAffiliate.ProductCatalog.Cart, BLShoppingCart).OrderSubmitted = True
                SetSession("AffiliateCatalogManager", cmgrAffiliate.ValuesForSetSession)
            End If
        End Try

    End Function

    'Responsible for informing the SalesOrder Service reference object of the order tobe traansmitted
    Private Function SendOrderToProvider() As Boolean

        ' Builds the submit request from the session account and cart and sends it; on a usable
        ' reply it hands off to PopulateOrderFromResonse, which saves the order in the session.
        ' The Boolean tells SubmitOrder whether the order was accepted.
        Dim strEmailAddress As String
        Dim objShipAddr As Address
        Dim gwyType As WELRAVIOSubmitOrderRequest


        'Get the Provider Interface object
        Dim welravioProvider = DirectCast(Activator.GetObject(GetType(IRalmeTec), HttpContext.Current.Application("RemoteURL_RalmeTec")), IRalmeTec)

        'Get Account info
        Dim amgr As New BLAccountManager(Session("AccountManager"))
        Dim objAcct As BLAccount = amgr.account
        Dim gwyFramework As List(Of OfferOrderTypeWELRAVIOOrder)
        ' blnAffliate is True for every affiliate ID except the constant one, and it selects the
        ' "AffiliateCatalogManager" cart in PopulateGwyOrderOffers; the same test picks the
        ' catalog manager throughout the class.
        Dim blnAffliate As Boolean = False
        If (objAcct.AffliateID = CommonEntities.Library.Common.m_RENNOTOR_AFFLIATE_ID) Then
            blnAffliate = False
        Else
            blnAffliate = True
        End If
        ' One offer per cart item is built here, before the customer fields are gathered, so cart
        ' errors surface before any provider call.
        gwyFramework = PopulateGwyOrderOffers(objAcct.SSN, blnAffliate)

        ' With several addresses the loop keeps the last one in the collection; no primary flag is
        ' consulted here, unlike in SendOrderConfirmationEmail.
        If objAcct.Person.Email Is Nothing OrElse objAcct.Person.Email.Count = 0 Then
            strEmailAddress = Nothing
        Else
            For Each emailItem As IAccount.IMember.IEmail In objAcct.Person.Email
                strEmailAddress = emailItem.MailID
            Next
        End If

        ' When the account has no shipping address, objShipAddr stays Nothing and is passed on
        ' that way to the request and to PopulateOrderFromResonse, which then skips its address
        ' copy.
        If objAcct.ShippingAddress IsNot Nothing Then
            Dim strPostalCode As String = Nothing
            ' A ZIP longer than five characters is split: "12345-6789" loses its dash to become
            ' "123456789", the part after the first five, "6789", becomes the extra postal code,
            ' and the account's own Zip is cut to "12345" in place.
            If objAcct.ShippingAddress.Zip.Length > 5 Then
                If Not objAcct.ShippingAddress.Zip Is Nothing Then
                    strPostalCode = objAcct.ShippingAddress.Zip.Replace("-", "")
                    strPostalCode = strPostalCode.Substring(5, strPostalCode.Length - 5)
                    objAcct.ShippingAddress.Zip = objAcct.ShippingAddress.Zip.Substring(0, 5)
                End If
            End If

            ' In Visual Basic a String compared with = Nothing is also True for an empty string,
            ' so "12345-" (whose remainder is empty) and a plain five-digit ZIP both take the
            ' five-argument Address constructor.
            If strPostalCode = Nothing Then
                objShipAddr = New Address(objAcct.ShippingAddress.Street1, objAcct.ShippingAddress.Street2, objAcct.ShippingAddress.City, objAcct.ShippingAddress.State, objAcct.ShippingAddress.Zip)
            Else
                objShipAddr = New Address(objAcct.ShippingAddress.Street1, objAcct.ShippingAddress.Street2, objAcct.ShippingAddress.City, objAcct.ShippingAddress.State, objAcct.ShippingAddress.Zip, strPostalCode)
            End If
        End If

        'Assign data members onto gwy
        gwyType = New WELRAVIOSubmitOrderRequest(gwyFramework, _
                                            objAcct.Person.FirstName, _
                                            objAcct.Person.LastName, _
                                            objAcct.Phone, _
                                            objAcct.Phone, _
                                            strEmailAddress, _
                                            CStr(Nothing), _
                                            Nothing, _
                                            objShipAddr, _
                                            CStr(Nothing), _
                                            objAcct.TrackingID, _
                                            objAcct.MSOID, _
                                            objAcct.AddressID, _
                                            0, _
                                            objAcct.IsMoving, _
                                            New List(Of CustomerHardwareType))

        'Invoke the GWY service
        Dim gwyResponse = DirectCast(welravioProvider.SubmitOrder(gwyType), WELRAVIOSubmitOrderResponse)

        'Based on the confirmation we need to create Order Framework to capture all confirmations

        'IMPORTANT: As per the Business Requirements, if the service is a Ok2Transact service 
        'and is listed as such, then WELRAVIO does NOT return any ORDER information but instead this information has to be 
        'obtained via the EBS so checking here for dummy object returned from WELRAVIO
        'As far as BLOrde's purpose is concerned, we track orders for based on Install Appointment and by Category.
        'But, for Ok2Transact items, we actually need the Order Confirmation for the BLServiceplan object, 
        'so we use OrderID as what a BLOrderConfirmation calls its OfferID. 

        'Check only for Moving Order to return true
        If gwyResponse Is Nothing Then
            ' A Nothing reply counts as success only for a moving account: the current order,
            ' possibly Nothing, is saved to the session and no confirmations are built; for any
            ' other account the submission fails.
            If objAcct.IsMoving = True Then
                SetSession("OrderManager", ValuesForSetSession)
                Return True
            End If
            Return False
        End If

        ' The provider's Exception flag is honoured only in LIVE mode; the failure is logged with
        ' the customer's name and service ZIP, with the provider's stack trace as inner exception,
        ' and no order is built.
        If LIVE Then
            If gwyResponse.Exception Then
                BLCommon.LogException(New ApplicationException("Order Manager: Submit Order failed for " & objAcct.Person.FirstName & " , " & objAcct.Person.LastName & " for address " & objAcct.Address.Zip, New ApplicationException(gwyResponse.ExceptionStackTrace)), ExceptionSeverity.Failure)
                Return False
            End If
        End If

        ' The shipping address sent in the request, not the account's, is copied back to the
        ' account, so the session account keeps the five-character ZIP produced above.
        PopulateOrderFromResonse(gwyResponse, gwyType.ShippingAddress)
        Return True
    End Function

    ''' <summary>
    ''' Turns each cart item into one offer order. Bundles contribute the selected features of every
    ''' child service plan, and other items contribute the selected features among their own
    ''' children. An item with nothing selected still yields an offer with an empty customization
    ''' list.
    ''' </summary>
    Private Function PopulateGwyOrderOffers(ByVal ssn As String, ByVal affiliate As Boolean) As List(Of OfferOrderTypeWELRAVIOOrder)

        ' Filled from the "SSNCustomizationID" application value when present; the feature whose
        ' ID is the Feature key digits followed by this value is left out of every offer.
        Dim ssnConfig As String = String.Empty
        Dim offerList As New List(Of OfferOrderTypeWELRAVIOOrder)

        'Populate all offers
        If Not System.Web.HttpContext.Current.Application("SSNCustomizationID") Is Nothing Then
            ssnConfig = System.Web.HttpContext.Current.Application("SSNCustomizationID")
        End If

        Dim objCart As ICart
        ' The affiliate flag chosen by SendOrderToProvider decides which catalog manager's cart is
        ' read; only the cart is used and nothing is written back.
        If affiliate = True Then
            Dim afcmgr As BLAffliateCatalogManager = New BLAffliateCatalogManager(Session("AffiliateCatalogManager"))
            objCart = afcmgr.ProductCatalog.Cart
        Else
            Dim cmgr As New BLCatalogManager(Session("CatalogManager"))
            objCart = cmgr.ProductCatalog.Cart
        End If

        'Iterate through each bundle/service plan in your cart
        For Each cartItem As ICartItem In objCart.CartItems.Values
            Dim gwyCustomizations As New List(Of CustomizationTypeOrder)
            If cartItem.Type = ItemType.Bundle Then
                For Each cbd As BLServicePlan In cartItem.Children.Values
                    For Each cpf As BLFeature In cbd.Features.Values
                        ' The ID is built by string concatenation: if the Feature key were 5 and
                        ' the configuration value "12", the skipped ID would be "512".
                        If cpf.ID = (CInt(CommonElementKey.Feature) & ssnConfig).ToString Then Continue For
                        ' Only selected features reach PopulateGwyOrderCustomization, which can
                        ' still return Nothing, so the Nothing check keeps the list free of empty
                        ' entries.
                        If cpf.ISSelected Then
                            Dim custom As CustomizationTypeOrder = PopulateGwyOrderCustomization(cpf)
                            If Not custom Is Nothing Then gwyCustomizations.Add(custom)
                        End If
                    Next
                Next

            Else
                ' For non-bundle items the children themselves are read as BLFeature; a child of
                ' another type makes the For Each cast throw.
                For Each gpf As BLFeature In cartItem.Children.Values
                    If gpf.ID = (CInt(CommonElementKey.Feature) & ssnConfig).ToString Then Continue For
                    If gpf.ISSelected Then
                        Dim gcust As CustomizationTypeOrder = PopulateGwyOrderCustomization(gpf)
                        If Not gcust Is Nothing Then gwyCustomizations.Add(gcust)
                    End If
                Next
            End If
            ' The cart item ID carries the Offer key prefix, which ConvertToActualOfferID strips
            ' before the ID goes to the provider; the decimal 4.1D is passed through as it stands.
            Dim gwyOffer As New OfferOrderTypeWELRAVIOOrder(gwyCustomizations, ConvertToActualOfferID(cartItem.ID), 4.1D)
            offerList.Add(gwyOffer)

        Next

        Return offerList

    End Function

    'Responsible for populating Customization node of GwyOrderOffer top level node. 
    'Its assumed this method should be called for only  Customizations that are:
    '1) Leaf Level features are displayed on screen 
    '2) Their subscription (OK2Transact) items are not iterated here. We should not relay SSN customization to WELRAVIO
    Private Function PopulateGwyOrderCustomization(ByVal cz As BLFeature) As CustomizationTypeOrder

        ' Ok2Transact features and unselected features return Nothing, as does any input type
        ' other than One, UpDown and TextBox. Each returned customization is keyed by the ID of
        ' m_gwyFeature, not of the feature itself.
        If Not cz.FeatureType = FeatureType.Ok2TransactService AndAlso cz.ISSelected Then
            Dim syn As Object = New List(Of Object)
            Select Case cz.InputType
                'Select will transmit as Selecton customizations
                Case InputType.One
                    ' Only the selected children are sent, each ID stripped by
                    ' ConvertToActualChoiceID; a choice feature with no selected child still
                    ' produces a selection with an empty list.
                    Dim selections As New List(Of String)
                    For Each selItem As BLFeature In cz.Children.Values
                        If selItem.ISSelected Then
                            selections.Add(ConvertToActualChoiceID(selItem.ID))
                        End If
                    Next
                    Dim slx As New SelectionTypeOrder(selections)
                    syn = slx
                    Return New CustomizationTypeOrder(syn, cz.m_gwyFeature.ID)
                Case InputType.UpDown
                    ' The quantity goes in as the customization value itself, boxed as Object,
                    ' rather than wrapped in a type.
                    syn = cz.QuantitySelected
                    Return New CustomizationTypeOrder(syn, cz.m_gwyFeature.ID)
                Case InputType.TextBox
                    ' CInt requires the m_gwyFeature ID to be numeric; otherwise the conversion
                    ' throws, and SubmitOrder reports it wrapped as an ApplicationException.
                    syn = New InputTextTypeOrder(CInt(cz.m_gwyFeature.ID), cz.Text)
                    Return New CustomizationTypeOrder(syn, cz.m_gwyFeature.ID)
            End Select
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Copies the provider's identifiers and eligibility into the session account, then builds a
    ''' BLOrder with one BLOrderConfirmation per category and saves it under "OrderManager". The
    ''' account is saved first, so those identifiers persist even if building the confirmations
    ''' throws afterwards.
    ''' </summary>
    Private Sub PopulateOrderFromResonse(ByVal providerResponse As WELRAVIOSubmitOrderResponse, ByVal pobjShipAddr As Address)

        'Get Account info
        Dim amgr As New BLAccountManager(Session("AccountManager"))

        Try
            With providerResponse
                amgr.account.TrackingID = .TrackingID
                amgr.account.MSOID = .MSOID
                amgr.account.AddressID = .AddressID
                amgr.account.last_WS_ResponseCode = .WS_ResponseCode
                ' Eligibility fields are copied only when both the account and the response carry
                ' an eligibility object; neither side is created here.
                If Not amgr.account.Eligibility Is Nothing Then
                    If Not .Eligibility Is Nothing Then
                        amgr.account.Eligibility.AccountNumber = .Eligibility.accountNumber
                        amgr.account.Eligibility.BillingCycle = .Eligibility.billingCycle
                        amgr.account.Eligibility.BillingCycleFieldSpecified = .Eligibility.billingCycleFieldSpecified
                        amgr.account.Eligibility.CreditClassField = .Eligibility.creditClassField
                        amgr.account.Eligibility.DepositAmountField = .Eligibility.depositAmountField
                        amgr.account.Eligibility.DepositAmountFieldSpecified = .Eligibility.depositAmountFieldSpecified
                    End If
                End If

                ' Only street, city, state and ZIP are copied; the extra postal code given to the
                ' Address constructor is not written back to the account.
                If Not (pobjShipAddr Is Nothing) Then
                    'Populate the address field with shipping address
                    amgr.account.ShippingAddress.Street1 = pobjShipAddr.Street1
                    amgr.account.ShippingAddress.Street2 = pobjShipAddr.Street2
                    amgr.account.ShippingAddress.City = pobjShipAddr.City
                    amgr.account.ShippingAddress.State = pobjShipAddr.State
                    amgr.account.ShippingAddress.Zip = pobjShipAddr.Zip
                End If
            End With
            SetSession("AccountManager", amgr.ValuesForSetSession)

            'Populate Static Confirmaiton
            'OrderConfirmationRelCategory
            If Not LIVE Then
                ' Outside LIVE mode the response is replaced by two fixed confirmations, under
                ' offer IDs "6700" and "6900", with install windows on weekdays only. Each day
                ' offset is checked on its own: if today is Friday, today, +10 (Monday), +11, +12
                ' and +20 (Thursday) get windows, while +1, +2, +8 (Saturday) and +16 (Sunday) are
                ' dropped.
                Dim ocn As List(Of ConfirmationType) = New List(Of ConfirmationType)
                Dim wnd As List(Of InstallWindowType) = New List(Of InstallWindowType)
                Dim dt As Date = Date.Today

                If Not (dt.DayOfWeek = DayOfWeek.Saturday OrElse dt.DayOfWeek = DayOfWeek.Sunday) Then
                    wnd.Add(New InstallWindowType("1", dt.ToShortDateString, "9:00:00", "16:00:00"))
                    wnd.Add(New InstallWindowType("21", dt.ToShortDateString, "12:00:00", "17:00:00"))
                End If

                dt = Today.AddDays(1)
                If Not (dt.DayOfWeek = DayOfWeek.Saturday OrElse dt.DayOfWeek = DayOfWeek.Sunday) Then
                    wnd.Add(New InstallWindowType("31", dt.ToShortDateString, "9:00:00", "12:00:00"))
                    wnd.Add(New InstallWindowType("41", dt.ToShortDateString, "12:00:00", "17:00:00"))
                End If

                dt = Today.AddDays(2)
                If Not (dt.DayOfWeek = DayOfWeek.Saturday OrElse dt.DayOfWeek = DayOfWeek.Sunday) Then
                    wnd.Add(New InstallWindowType("51", dt.ToShortDateString, "9:00:00", "12:00:00"))
                    wnd.Add(New InstallWindowType("61", dt.ToShortDateString, "12:00:00", "17:00:00"))
                End If

                dt = Today.AddDays(8)
                If Not (dt.DayOfWeek = DayOfWeek.Saturday OrElse dt.DayOfWeek = DayOfWeek.Sunday) Then
                    wnd.Add(New InstallWindowType("571", dt.ToShortDateString, "9:00:00", "12:00:00"))
                    wnd.Add(New InstallWindowType("671", dt.ToShortDateString, "12:00:00", "17:00:00"))
                End If

                dt = Today.AddDays(10)
                If Not (dt.DayOfWeek = DayOfWeek.Saturday OrElse dt.DayOfWeek = DayOfWeek.Sunday) Then
                    wnd.Add(New InstallWindowType("71", dt.ToShortDateString, "9:00:00", "12:00:00"))
                    wnd.Add(New InstallWindowType("81", dt.ToShortDateString, "12:00:00", "17:00:00"))
                End If

                dt = Today.AddDays(11)
                If Not (dt.DayOfWeek = DayOfWeek.Saturday OrElse dt.DayOfWeek = DayOfWeek.Sunday) Then
                    wnd.Add(New InstallWindowType("771", dt.ToShortDateString, "9:00:00", "12:00:00"))
                    wnd.Add(New InstallWindowType("881", dt.ToShortDateString, "12:00:00", "17:00:00"))
                End If

                dt = Today.AddDays(12)
                If Not (dt.DayOfWeek = DayOfWeek.Saturday OrElse dt.DayOfWeek = DayOfWeek.Sunday) Then
                    wnd.Add(New InstallWindowType("91", dt.ToShortDateString, "9:00:00", "12:00:00"))
                    wnd.Add(New InstallWindowType("101", dt.ToShortDateString, "12:00:00", "17:00:00"))
                End If

                dt = Today.AddDays(16)
                If Not (dt.DayOfWeek = DayOfWeek.Saturday OrElse dt.DayOfWeek = DayOfWeek.Sunday) Then
                    wnd.Add(New InstallWindowType("201", dt.ToShortDateString, "9:00:00", "12:00:00"))
                    wnd.Add(New InstallWindowType("501", dt.ToShortDateString, "Noon", "17:00:00"))
                End If

                dt = Today.AddDays(20)
                If Not (dt.DayOfWeek = DayOfWeek.Saturday OrElse dt.DayOfWeek = DayOfWeek.Sunday) Then
                    wnd.Add(New InstallWindowType("301", dt.ToShortDateString, "9:00:00", "12:00:00"))
                    wnd.Add(New InstallWindowType("401", dt.ToShortDateString, "Noon", "17:00:00"))
                End If

                ' Window IDs within one confirmation must be distinct, because the loop below adds
                ' them to a dictionary keyed by window ID.
                ocn.Add(New ConfirmationType(wnd, "6700", "1267", "Nothing"))

                wnd = New List(Of InstallWindowType)
                dt = Date.Today
                If Not (dt.DayOfWeek = DayOfWeek.Saturday OrElse dt.DayOfWeek = DayOfWeek.Sunday) Then
                    wnd.Add(New InstallWindowType("111", dt.ToShortDateString, "9:00:00", "12:00:00"))
                    wnd.Add(New InstallWindowType("211", dt.ToShortDateString, "12:00:00", "17:00:00"))
                End If

                dt = Today.AddDays(1)
                If Not (dt.DayOfWeek = DayOfWeek.Saturday OrElse dt.DayOfWeek = DayOfWeek.Sunday) Then
                    wnd.Add(New InstallWindowType("311", dt.ToShortDateString, "9:00:00", "12:00:00"))
                    wnd.Add(New InstallWindowType("411", dt.ToShortDateString, "12:00:00", "17:00:00"))
                End If

                dt = Today.AddDays(2)
                If Not (dt.DayOfWeek = DayOfWeek.Saturday OrElse dt.DayOfWeek = DayOfWeek.Sunday) Then
                    wnd.Add(New InstallWindowType("511", dt.ToShortDateString, "9:00:00", "12:00:00"))
                    wnd.Add(New InstallWindowType("611", dt.ToShortDateString, "12:00:00", "17:00:00"))
                End If

                ocn.Add(New ConfirmationType(wnd, "6900", "7677676", "Nothing"))
                ' The replacement carries the tracking, MSO and address IDs just stored on the
                ' account, so the session values stay consistent with the fixed confirmations.
                providerResponse = New WELRAVIOSubmitOrderResponse(amgr.account.TrackingID, amgr.account.MSOID, amgr.account.AddressID, ocn)
            End If

            ' When the reply has no confirmations, the order field keeps its earlier value, which
            ' is still saved to the session below.
            If Not (providerResponse.Confirmation Is Nothing) Then

                'Loop through each confirmation object and create ongwy specific entity
                Dim oc As Dictionary(Of Category, IOrder.IOrderConfirmation)

                'create a new confirmation dict
                oc = New Dictionary(Of Category, IOrder.IOrderConfirmation)

                ' Categories are looked up in the cart and bundle definitions of the catalog that
                ' matches the account's affiliate ID; the catalog is only read here.
                Dim pm As BLProductCatalog
                Dim objSDict As Dictionary(Of String, Object)
                If amgr.account.AffliateID = CommonEntities.Library.Common.m_RENNOTOR_AFFLIATE_ID Then
                    'Retrieve the catalog information from the catalog manager and process the catalog that has all the objects
                    objSDict = Session("CatalogManager")
                    Dim cxm As New BLCatalogManager(objSDict)
                    pm = cxm.ProductCatalog
                Else
                    objSDict = Session("AffiliateCatalogManager")
                    Dim axm As New BLAffliateCatalogManager(objSDict)
                    pm = axm.ProductCatalog
                End If

                'Now get the Cart Object
                Dim cart As BLShoppingCart = pm.Cart
                Dim appCategory As CommonEntities.Library.Enumerations.Category 'Category of order confirmation
                Dim offerID As String 'Order ID 
                Dim appScheduleType As CommonEntities.Library.Enumerations.ScheduleType 'Schedule Type of order confirmation
                Dim appSchedule As BLSchedule
                Dim appScheduleWindowDict As Dictionary(Of String, IOrder.IScheduleWindow)

                'For Each order confirmation perform the below 
                For Each ocon As ConfirmationType In providerResponse.Confirmation

                    'Perform a check for this offer in the cart if it exists use Category related to this in the cart because thats what we captured in the confirmation
                    'else using static mapping (below) defined in the spec
                    'offerid
                    ' 1- servie plan
                    '2- bundle
                    '3-equipment
                    '4-equipment without appointment                     
                    If cart.ContainsThisKey(CInt(CommonEntities.Library.Enumerations.CommonElementKey.Offer) & ocon.OfferID) Then
                        ' An offer found in the cart under the Offer prefix takes the category
                        ' recorded for that cart item and keeps the prefixed key as its offer ID.
                        appCategory = cart.GetCartItemCategory(CInt(CommonEntities.Library.Enumerations.CommonElementKey.Offer) & ocon.OfferID)
                        'We need to use Bundle Key Format to access bundle object which is what we have used for adding to cart
                        offerID = CInt(CommonEntities.Library.Enumerations.CommonElementKey.Offer) & ocon.OfferID
                    Else
                        ' An offer missing from the cart is filed as NoAppointment and keyed with
                        ' the ServicePlan prefix instead; GetConfirmationInfo and the email later
                        ' look it up among service plans or bundles by that key.
                        appCategory = CommonEntities.Library.Enumerations.Category.NoAppointment
                        'We need to use BLServiceplan key Format to access bundle object 
                        offerID = CInt(CommonEntities.Library.Enumerations.CommonElementKey.ServicePlan) & ocon.OfferID
                    End If

                    'Based on schedules returned set the schedule type to allow for validation in schedule classes and also in operations performed 
                    'against the schedule type. 
                    appScheduleType = Nothing
                    ' Single-category offers map directly: BasicCable to Type1, PremiumCable to
                    ' Type2 and Equipment to Type3, the same names IdentifyConfirmations matches
                    ' when schedules come back as strings.
                    Select Case appCategory
                        Case CommonEntities.Library.Enumerations.Category.BasicCable
                            appScheduleType = CommonEntities.Library.Enumerations.ScheduleType.Type1
                        Case CommonEntities.Library.Enumerations.Category.PremiumCable
                            appScheduleType = CommonEntities.Library.Enumerations.ScheduleType.Type2
                        Case CommonEntities.Library.Enumerations.Category.Equipment
                            appScheduleType = CommonEntities.Library.Enumerations.ScheduleType.Type3
                        ' A bundle's schedule type comes from the categories of its service
                        ' plans: all three give Type7, basic and premium give Type4, basic and
                        ' equipment give Type5, and premium and equipment give Type6. Any other,
                        ' or an offer that is no bundle of the catalog, keeps the default, which
                        ' IdentifyConfirmations maps to NoAppointment.
                        Case Else
                            'let us check if this offer is a bundle or service plan
                            'create an object of the bundle
                            If pm.Bundles.ContainsKey(offerID) Then
                                Dim bdl = DirectCast(pm.Bundles(offerID), BLBundle)
                                Dim basic = False
                                Dim premium = False
                                Dim equipment = False
                                'iterate through the bundle and collect the categories of its service plans to pick the combined schedule type
                                For Each bspl As BLServicePlan In bdl.Children.Values
                                    Select Case bspl.Category
                                        Case CommonEntities.Library.Enumerations.Category.BasicCable
                                            basic = True
                                        Case CommonEntities.Library.Enumerations.Category.PremiumCable
                                            premium = True
                                        Case CommonEntities.Library.Enumerations.Category.Equipment
                                            equipment = True
                                    End Select

                                Next

                                ' The three-way test comes first, so a bundle holding all three
                                ' categories never falls into one of the pair cases.
                                If basic = True And premium = True And equipment = True Then
                                    appScheduleType = CommonEntities.Library.Enumerations.ScheduleType.Type7
                                ElseIf basic = True And premium = True Then
                                    appScheduleType = CommonEntities.Library.Enumerations.ScheduleType.Type4
                                ElseIf basic = True And equipment = True Then
                                    appScheduleType = CommonEntities.Library.Enumerations.ScheduleType.Type5
                                ElseIf premium = True And equipment = True Then
                                    appScheduleType = CommonEntities.Library.Enumerations.ScheduleType.Type6
                                End If
                            End If
                    End Select

                    'We have now got scheduletype
                    'Now lets Populate SchduleWindow dictionary and create ScheduleType based on the 
                    appScheduleWindowDict = New Dictionary(Of String, IOrder.IScheduleWindow)
                    ' Schedule and window dictionary are recreated for each confirmation; a
                    ' confirmation without install windows gets a Nothing schedule, which
                    ' GetSchedule checks for before use.
                    appSchedule = Nothing
                    If Not ocon.InstallWindow Is Nothing Then
                        For Each iwnd As InstallWindowType In ocon.InstallWindow
                            ' A window ID repeated within one confirmation makes Add throw, ending
                            ' the method with the wrapped ApplicationException.
                            appScheduleWindowDict.Add(iwnd.InstallWindowID, New BLScheduleWindow(iwnd.InstallWindowID, iwnd.StartTime, iwnd.EndTime, iwnd.Date))
                        Next
                        appSchedule = New BLSchedule(appScheduleType, appScheduleWindowDict)
                    End If

                    'Now we have values for populating BLOrderConfirmation object for this iteration
                    'create the appropriate confirmation object
                    oc.Add(appCategory, New BLOrderConfirmation(offerID, ocon.OrderConfirmationID, ocon.FollowUpMessage, appSchedule))
                Next

                'Create the Order class and Add all Order Confirmations to the class
                order = New BLOrder(oc)
            End If

            ' Saved whether or not confirmations were built, so the session reflects the order as
            ' it stands after this call.
            SetSession("OrderManager", ValuesForSetSession)
        Catch ae As ApplicationException
            ' An ApplicationException passes through as is; any other failure, such as two
            ' confirmations resolving to the same category in oc.Add above, is wrapped with a
            ' message about building the order.
            Throw ae
        Catch ex As Exception
            Throw New ApplicationException("Cannot build Order Object from provider response", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Fills list with one entry per confirmation, keyed by the name of the service plan or bundle
    ''' its offer ID points to, with the confirmation number object as the value. When there is no
    ''' order or no confirmations, the caller's list is left untouched.
    ''' </summary>
    Public Overrides Sub GetConfirmationInfo(ByVal trackID As String, ByRef list As Dictionary(Of String, IConfirmation))
        Try
            PopulateLocalVariables(trackID)

            If order IsNot Nothing AndAlso order.Confirmations IsNot Nothing Then
                Dim offerName As String = String.Empty

                'We need to return the service plan/bundle name as key to the UI. IT needs to be displayed on the Pricing Component on the UI
                'Since all business colasses are managed by the BusinessLayer, get to the appropriate catalog object from the catalog manager 
                Dim amgr As New BLAccountManager(Session("AccountManager"))
                Dim ctlg As ICatalog
                If amgr.account.AffliateID = CommonEntities.Library.Common.m_RENNOTOR_AFFLIATE_ID Then
                    Dim cxm As New BLCatalogManager(Session("CatalogManager"))
                    ctlg = cxm.ProductCatalog
                Else
                    Dim axm As New BLAffliateCatalogManager(Session("AffiliateCatalogManager"))
                    ctlg = axm.ProductCatalog
                End If

                list = New Dictionary(Of String, IConfirmation)
                For Each confirmation As BLOrderConfirmation In order.Confirmations.Values
                    ' Service plans are tried before bundles. offerName is not reset per
                    ' confirmation, so an offer in neither collection takes the previous name
                    ' (empty for the first), and a repeated name makes list.Add throw, which is
                    ' reported as the wrapped exception below.
                    If ctlg.ServicePlans.ContainsKey(confirmation.OfferID) Then
                        offerName = ctlg.ServicePlans(confirmation.OfferID).Name
                    ElseIf ctlg.Bundles.ContainsKey(confirmation.OfferID) Then
                        offerName = ctlg.Bundles(confirmation.OfferID).Name
                    End If
                    list.Add(offerName, confirmation.Confirmation)
                Next
            End If
        Catch ex As Exception
            Dim appEx As ApplicationException = New ApplicationException("Cannot retrive Confirmation Information", ex)
            BLCommon.LogException(appEx, ExceptionSeverity.Failure)
            Throw appEx
        End Try
    End Sub

    ''' <summary>
    ''' Gives the confirmations dictionary of the session order, or Nothing when no order has been
    ''' saved yet; failures are logged and wrapped.
    ''' </summary>
    Public Overrides Function GetOrderConfirmations(ByVal trackID As String) As Dictionary(Of Category, IOrder.IOrderConfirmation)
        Try
            PopulateLocalVariables(trackID)
            If Not order Is Nothing Then
                Return order.Confirmations
            End If
            Return Nothing
        Catch ex As Exception
            Dim appEx As ApplicationException = New ApplicationException("Cannot retrive Confirmations", ex)
            BLCommon.LogException(appEx, ExceptionSeverity.Failure)
            Throw appEx
        End Try
    End Function

    ''' <summary>
    ''' Produces up to two schedules for the UI from the confirmations, visiting categories in the
    ''' dictionary's enumeration order and filling schedule1 first, then schedule2. A third schedule
    ''' overwrites schedule2, and a schedule1 already set by the caller is kept, with results going
    ''' to schedule2.
    ''' </summary>
    Public Overrides Sub GetSchedule(ByVal trackingID As String, ByRef schedule1 As IOrder.ISchedule, ByRef schedule2 As IOrder.ISchedule)
        Try
            PopulateLocalVariables(trackingID)
            'Get Schedules from the two order confirmations and return the list to Control
            'NOTE: SPECIFIC BILLING BUSINESS RULE  Schedule for bill will be that of basic cable appointment or 
            'for Premium customer if Premium and basic cable appointment exists for premium cusomter this is the rule so check 
            Dim blnSchedules As Boolean = False

            If Not (order Is Nothing OrElse order.Confirmations Is Nothing) Then
                Dim oSchedule As IOrder.ISchedule
                Dim oScheduleWindowDict As Dictionary(Of String, IOrder.IScheduleWindow)

                ' When both BasicCable and PremiumCable confirmations exist, whichever is visited
                ' first builds a Type4 schedule holding only the window IDs both share, and
                ' blnSchedules stops the other from adding a second one. For example, basic
                ' windows 1, 21, 31 and premium windows 21, 31, 51 give one Type4 schedule with 21
                ' and 31.
                For Each cat As Category In order.Confirmations.Keys
                    Select Case cat
                        Case Enumerations.Category.BasicCable
                            oSchedule = order.Confirmations(Enumerations.Category.BasicCable).Schedules
                            If Not oSchedule Is Nothing Then
                                'Reset the Schedule Window Dictionary each time
                                oScheduleWindowDict = New Dictionary(Of String, IOrder.IScheduleWindow)
                                If blnSchedules = False Then
                                    If order.Confirmations.ContainsKey(Enumerations.Category.PremiumCable) Then
                                        Dim dpremiumSchedules As IOrder.ISchedule = order.Confirmations(Enumerations.Category.PremiumCable).Schedules
                                        ' here confirm only the intersec
                                        For Each wnd As BLScheduleWindow In dpremiumSchedules.ScheduleWindow.Values
                                            ' The window objects kept are the premium schedule's,
                                            ' matched by ID against basic; the Type4 schedule is
                                            ' empty when the two share no window.
                                            If oSchedule.ScheduleWindow.ContainsKey(wnd.ID) Then
                                                ' create schedule object for premium as intersections got added to basic
                                                oScheduleWindowDict.Add(wnd.ID, wnd)
                                            End If
                                        Next
                                        If schedule1 Is Nothing Then
                                            schedule1 = New BLSchedule(ScheduleType.Type4, oScheduleWindowDict)
                                        Else
                                            schedule2 = New BLSchedule(ScheduleType.Type4, oScheduleWindowDict)
                                        End If
                                        blnSchedules = True
                                    Else
                                        If schedule1 Is Nothing Then
                                            schedule1 = oSchedule
                                        Else
                                            schedule2 = oSchedule
                                        End If
                                    End If

                                End If
                            End If

                        Case Enumerations.Category.PremiumCable
                            oSchedule = order.Confirmations(Enumerations.Category.PremiumCable).Schedules
                            If Not oSchedule Is Nothing Then
                                'Reset the Schedule Window Dictionary each time
                                oScheduleWindowDict = New Dictionary(Of String, IOrder.IScheduleWindow)
                                If blnSchedules = False Then
                                    If order.Confirmations.ContainsKey(Enumerations.Category.BasicCable) Then
                                        Dim dbasicSchedules As IOrder.ISchedule = order.Confirmations(Enumerations.Category.BasicCable).Schedules
                                        ' here confirm only the intersec
                                        For Each wnd As BLScheduleWindow In dbasicSchedules.ScheduleWindow.Values
                                            ' The mirror of the basic case: here the basic
                                            ' schedule's windows are kept when premium holds the
                                            ' same ID.
                                            If oSchedule.ScheduleWindow.ContainsKey(wnd.ID) Then
                                                ' create schedule object for premium as intersections got added to basic
                                                oScheduleWindowDict.Add(wnd.ID, wnd)
                                            End If
                                        Next
                                        If schedule1 Is Nothing Then
                                            schedule1 = New BLSchedule(ScheduleType.Type4, oScheduleWindowDict)
                                        Else
                                            schedule2 = New BLSchedule(ScheduleType.Type4, oScheduleWindowDict)
                                        End If

                                        blnSchedules = True
                                    Else
                                        If schedule1 Is Nothing Then
                                            schedule1 = oSchedule
                                        Else
                                            schedule2 = oSchedule
                                        End If
                                    End If
                                End If
                            End If

                        ' Unlike the other cases there is no Nothing check, so an equipment
                        ' confirmation without windows can set schedule2 back to Nothing.
                        Case Enumerations.Category.Equipment
                            oSchedule = order.Confirmations(Enumerations.Category.Equipment).Schedules
                            If schedule1 Is Nothing Then
                                schedule1 = oSchedule
                            Else
                                schedule2 = oSchedule
                            End If
                        ' Every other category reads the NoAppointment confirmation rather than
                        ' the category being visited.
                        Case Else
                            oSchedule = order.Confirmations(Enumerations.Category.NoAppointment).Schedules
                            If Not oSchedule Is Nothing Then
                                If schedule1 Is Nothing Then
                                    schedule1 = oSchedule
                                Else
                                    schedule2 = oSchedule
                                End If
                            End If
                    End Select
                Next

            End If

            ' The order itself is unchanged here; it is written back so the session entry stays
            ' current.
            SetSession("OrderManager", ValuesForSetSession)
        Catch ex As ApplicationException
            BLCommon.LogException(ex, ExceptionSeverity.Failure)
            Throw ex
        Catch ex As Exception
            Dim appEx As New ApplicationException("Cannot populate schedules", ex)
            BLCommon.LogException(appEx, ExceptionSeverity.Failure)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' type1 and type2 carry ScheduleType names as produced by Enum.ToString, such as "Type4", and
    ''' schedule1 and schedule2 carry the chosen install window IDs. Nothing is sent when there is
    ''' no order or no confirmations, and the method then returns False.
    ''' </summary>
    Public Overrides Function SubmitSchedules(ByVal trackingID As String, ByVal type1 As String, ByVal schedule1 As List(Of String), ByVal type2 As String, ByVal schedule2 As List(Of String)) As Boolean
        Try
            PopulateLocalVariables(trackingID)
            Dim blnReturn As Boolean = False
            If Not (order Is Nothing OrElse order.Confirmations Is Nothing) Then
                'Get the Provider Interface object
                Dim welravioProvider = DirectCast(Activator.GetObject(GetType(IRalmeTec), HttpContext.Current.Application("RemoteURL_RalmeTec")), IRalmeTec)

                'Get Account info
                Dim amgr As New BLAccountManager(Session("AccountManager"))
                Dim objAcct As BLAccount = amgr.account

                'Populate Schedules object. This is provider level object
                Dim p As List(Of OfferOrderTypeWELRAVIOScheduleInstall) = PopulateGwyScheduleOffers(type1, schedule1, type2, schedule2)

                'Call subscribe service
                Dim psch As New WELRAVIOScheduleInstallRequest(p, objAcct.TrackingID, objAcct.MSOID, objAcct.AddressID)
                ' The provider is reached through a .NET Remoting proxy built from the
                ' "RemoteURL_RalmeTec" application URL on every call.
                Dim pResponse As WELRAVIOScheduleInstallResponse = DirectCast(welravioProvider.ScheduleInstall(psch), WELRAVIOScheduleInstallResponse)

                ' Only LIVE mode checks the provider's Exception flag and sets the result to True;
                ' outside it the method returns False even though PopulateAppointments still
                ' records the fixed appointments.
                If LIVE Then
                    If pResponse.Exception Then
                        BLCommon.LogException(New ApplicationException("Order Manager: Submit Schedule failed to submit schedule for WELRAVIO tracking id " & objAcct.TrackingID.ToString & " Inner Exception " & pResponse.ExceptionMessage), ExceptionSeverity.Failure)
                        Return False
                    End If
                    blnReturn = True
                End If

                ' Attaches the confirmed appointments to the order's confirmations; the order is
                ' then saved again below.
                PopulateAppointments(pResponse)
            End If
            SetSession("OrderManager", ValuesForSetSession)
            Return blnReturn
        Catch ae As ApplicationException
            BLCommon.LogException(ae, ExceptionSeverity.Failure)
            Throw ae
        Catch ex As Exception
            Dim appEx As New ApplicationException("Cannot submit installation schedules ", ex)
            BLCommon.LogException(appEx, ExceptionSeverity.Failure)
            Throw appEx
        End Try
    End Function

    ''' <summary>
    ''' Each confirmation named by a schedule type gets one install offer carrying all chosen window
    ''' IDs, plus a parallel list with one InstallWindowID choice marker per ID. For example, Type4
    ''' with windows "21" and "31" and both basic and premium confirmations yields two offers, each
    ''' with both IDs and two markers.
    ''' </summary>
    Private Function PopulateGwyScheduleOffers(ByVal type1 As String, ByVal schedule1 As List(Of String), ByVal type2 As String, ByVal schedule2 As List(Of String)) As List(Of OfferOrderTypeWELRAVIOScheduleInstall)
        Try
            Dim offerList As New List(Of OfferOrderTypeWELRAVIOScheduleInstall)
            'As schedules are offer specific. And only offers that have appointments are sent to the provider for scheduling (subscriptions/bundle/serviceplan)
            'iterate through all confirmations that have schedules to get schdules for schedules1 and schdule2
            If schedule1 IsNot Nothing AndAlso type1 IsNot Nothing Then
                ' A schedule is skipped when its type name or its window list is Nothing; an empty
                ' list still produces offers with no windows.
                Dim OrderConfirmations As List(Of BLOrderConfirmation) = IdentifyConfirmations(type1)
                For Each oc As BLOrderConfirmation In OrderConfirmations
                    Dim ocx As List(Of EntityWELRAVIOServices.ItemsChoiceType) = New List(Of EntityWELRAVIOServices.ItemsChoiceType)
                    For i As Integer = 0 To schedule1.Count - 1
                        ocx.Add(EntityWELRAVIOServices.ItemsChoiceType.InstallWindowID)
                    Next
                    ' The confirmation's offer ID is stripped of its key prefix and paired with
                    ' its confirmation number, tying the windows to the order confirmed earlier.
                    Dim offerwnd As OfferOrderTypeWELRAVIOScheduleInstall = New OfferOrderTypeWELRAVIOScheduleInstall(schedule1, ocx, ConvertToActualOfferID(oc.OfferID), oc.Confirmation.Number)
                    offerList.Add(offerwnd)
                Next

            End If
            If schedule2 IsNot Nothing AndAlso type2 IsNot Nothing Then
                Dim OrderConfirmations As List(Of BLOrderConfirmation) = IdentifyConfirmations(type2)
                For Each oc As BLOrderConfirmation In OrderConfirmations
                    Dim ocx As List(Of EntityWELRAVIOServices.ItemsChoiceType) = New List(Of EntityWELRAVIOServices.ItemsChoiceType)
                    For i As Integer = 0 To schedule2.Count - 1
                        ocx.Add(EntityWELRAVIOServices.ItemsChoiceType.InstallWindowID)
                    Next
                    Dim offerwnd As OfferOrderTypeWELRAVIOScheduleInstall = New OfferOrderTypeWELRAVIOScheduleInstall(schedule2, ocx, ConvertToActualOfferID(oc.OfferID), oc.Confirmation.Number)
                    offerList.Add(offerwnd)
                Next
            End If
            Return offerList
        Catch ex As Exception
            Dim appEx As New ApplicationException("Error populating provider request", ex)
            BLCommon.LogException(appEx, ExceptionSeverity.Failure)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Maps a ScheduleType name to the confirmations it covers by comparing with the enum member
    ''' names. Type1, Type2 and Type3 name the BasicCable, PremiumCable and Equipment confirmations,
    ''' and the dictionary indexer throws KeyNotFoundException when the expected category is absent.
    ''' The order field must already be loaded.
    ''' </summary>
    Public Function IdentifyConfirmations(ByVal type As String) As List(Of BLOrderConfirmation)
        Dim ocList As New List(Of BLOrderConfirmation)
        'Re-factoring Note: Not identifying by confirmation type because by schedle type we will know confmation types
        Select Case type
            Case CommonEntities.Library.Enumerations.ScheduleType.Type1.ToString
                ocList.Add(DirectCast(order.Confirmations(CommonEntities.Library.Enumerations.Category.BasicCable), BLOrderConfirmation))
            Case CommonEntities.Library.Enumerations.ScheduleType.Type2.ToString
                ocList.Add(DirectCast(order.Confirmations(CommonEntities.Library.Enumerations.Category.PremiumCable), BLOrderConfirmation))
            Case CommonEntities.Library.Enumerations.ScheduleType.Type3.ToString
                ocList.Add(DirectCast(order.Confirmations(CommonEntities.Library.Enumerations.Category.Equipment), BLOrderConfirmation))
            Case CommonEntities.Library.Enumerations.ScheduleType.Type4.ToString 'basic and premium
                ' Type4 takes both the basic and premium confirmations when a basic one exists;
                ' without it, a NoAppointment confirmation is used if present, and otherwise the
                ' list comes back empty.
                If order.Confirmations.ContainsKey(CommonEntities.Library.Enumerations.Category.BasicCable) Then
                    ocList.Add(DirectCast(order.Confirmations(CommonEntities.Library.Enumerations.Category.BasicCable), BLOrderConfirmation))
                    ocList.Add(DirectCast(order.Confirmations(CommonEntities.Library.Enumerations.Category.PremiumCable), BLOrderConfirmation))
                ElseIf order.Confirmations.ContainsKey(CommonEntities.Library.Enumerations.Category.NoAppointment) Then
                    ocList.Add(DirectCast(order.Confirmations(CommonEntities.Library.Enumerations.Category.NoAppointment), BLOrderConfirmation)) 'jsut to handle the facility 1 case 
                End If


            ' Type5, Type6 and any other name all resolve to the NoAppointment confirmation.
            Case CommonEntities.Library.Enumerations.ScheduleType.Type5.ToString 'basic and equipment
                ocList.Add(DirectCast(order.Confirmations(CommonEntities.Library.Enumerations.Category.NoAppointment), BLOrderConfirmation))

            Case CommonEntities.Library.Enumerations.ScheduleType.Type6.ToString 'premium and equipment
                ocList.Add(DirectCast(order.Confirmations(CommonEntities.Library.Enumerations.Category.NoAppointment), BLOrderConfirmation))

            Case Else
                ocList.Add(DirectCast(order.Confirmations(CommonEntities.Library.Enumerations.Category.NoAppointment), BLOrderConfirmation))
        End Select
        Return ocList

    End Function

    ''' <summary>
    ''' Records the confirmed install appointments on the order's confirmations and saves both
    ''' account and order. The confirmations must already hold schedules containing the confirmed
    ''' window IDs, as built by PopulateOrderFromResonse.
    ''' </summary>
    Private Sub PopulateAppointments(ByVal pResponse As WELRAVIOScheduleInstallResponse)


        'Get Account info
        Dim amgr As New BLAccountManager(Session("AccountManager"))
        Dim objAcct As BLAccount = amgr.account
        'Parse the response and re-populate the BLAccount Object with pertinent information coming back from the provider
        Dim appointment As BLInstallation
        Dim Category As Enumerations.Category

        Try

            ' Outside LIVE mode the reply is replaced by two fixed entries whose offer and window
            ' pairs ("6700" with "1", "6900" with "111") also appear among the fixed confirmations
            ' of PopulateOrderFromResonse, but only when that ran on a weekday.
            If LIVE = False Then
                Dim appInstallWindow As List(Of InstallWindowConfirmationType) = New List(Of InstallWindowConfirmationType)
                appInstallWindow.Add(New InstallWindowConfirmationType("6700", "256343767", "1", "No Message"))
                appInstallWindow.Add(New InstallWindowConfirmationType("6900", "25634324", "111", "No Message"))
                pResponse = New WELRAVIOScheduleInstallResponse(appInstallWindow, objAcct.TrackingID, objAcct.MSOID, objAcct.AddressID)
            End If

            'Retreive Tracking MSI AddressIDs for subsequent provisioning related calls to WELRAVIO
            objAcct.TrackingID = pResponse.TrackingID
            objAcct.MSOID = pResponse.MSOID
            objAcct.AddressID = pResponse.AddressID
            SetSession("AccountManager", amgr.ValuesForSetSession)

            'Now get shopping cart
            Dim cart As ICart
            If objAcct.AffliateID = CommonEntities.Library.Common.m_RENNOTOR_AFFLIATE_ID Then
                'Retrieve the catalog information from the catalog manager and process the catalog that has all the objects
                Dim cxm As New BLCatalogManager(Session("CatalogManager"))
                cart = cxm.ProductCatalog.Cart
            Else
                Dim axm As New BLAffliateCatalogManager(Session("AffiliateCatalogManager"))
                cart = axm.ProductCatalog.Cart
            End If

            Dim op As InstallWindowConfirmationType
            ' Each entry names an offer, the window confirmed for it, the provider's install
            ' confirmation ID and a follow-up message.
            For Each op In pResponse.InstallWindowConfirmation

                'Get the Category from cart, categeorty dictionary make sure to use bundle or servicelan key format
                If cart.CartItems.ContainsKey(CInt(CommonEntities.Library.Enumerations.CommonElementKey.Offer) & op.OfferID) Then
                    ' The Offer prefix is tried first and then the ServicePlan prefix,
                    ' matching the two key formats used when confirmations were built; an
                    ' offer under neither was filed as NoAppointment.
                    Category = DirectCast(cart, BLShoppingCart).GetCartItemCategory(CInt(CommonEntities.Library.Enumerations.CommonElementKey.Offer) & op.OfferID)
                ElseIf cart.CartItems.ContainsKey(CInt(CommonEntities.Library.Enumerations.CommonElementKey.ServicePlan) & op.OfferID) Then
                    Category = DirectCast(cart, BLShoppingCart).GetCartItemCategory(CInt(CommonEntities.Library.Enumerations.CommonElementKey.ServicePlan) & op.OfferID)
                Else
                    Category = CommonEntities.Library.Enumerations.Category.NoAppointment
                End If

                'Check for both windowid and just as precaution when Ok2Transact mapped to 0 like that for facility2 service
                If Not op.InstallWindowID Is Nothing Then
                    ' A window ID of Nothing or "0" builds no new installation; otherwise date and
                    ' times come from the matching window of that category's schedule, and a
                    ' window ID absent from that schedule makes the indexer throw.
                    If op.InstallWindowID.Trim <> "0" Then
                        appointment = DirectCast(order.Confirmations(Category).Appointment, BLInstallation)
                        Dim opx As IOrder.IScheduleWindow = order.Confirmations(Category).Schedules.ScheduleWindow(op.InstallWindowID)
                        appointment = New BLInstallation(op.InstallWindowID, op.InstallConfirmationID, op.FollowUpMessage, opx.ScheduleDate, opx.StartTime, opx.EndTime)
                    End If
                End If
                'We need additional information form objAcct
                DirectCast(order.Confirmations(Category), BLOrderConfirmation).Appointment = appointment
                op = Nothing
            Next
            ' The order is written back once the loop has assigned every appointment.
            SetSession("OrderManager", ValuesForSetSession)
        Catch ex As Exception
            Throw New ApplicationException("Error populating Appointment object", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Returns appointments keyed by schedule type. With both basic and premium confirmations, the
    ''' basic appointment stands for both as Type4, equipment is added as Type3, and no other
    ''' confirmation is reported; otherwise each confirmation with an appointment is keyed by its
    ''' own schedule's type, and two with the same type make Add throw.
    ''' </summary>
    Public Overrides Sub GetAppointments(ByVal trackingID As String, ByRef list As Dictionary(Of Enumerations.ScheduleType, IOrder.IAppointment))
        Try
            PopulateLocalVariables(trackingID)
            ' list is always replaced, so the caller gets an empty dictionary when there is no
            ' order.
            list = New Dictionary(Of Enumerations.ScheduleType, IOrder.IAppointment)

            If Not order Is Nothing AndAlso Not order.Confirmations Is Nothing Then
                If order.Confirmations.ContainsKey(Enumerations.Category.BasicCable) AndAlso order.Confirmations.ContainsKey(Enumerations.Category.PremiumCable) Then
                    If Not order.Confirmations(Enumerations.Category.BasicCable).Appointment Is Nothing Then
                        list.Add(Enumerations.ScheduleType.Type4, order.Confirmations(Enumerations.Category.BasicCable).Appointment)
                    End If
                    If order.Confirmations.ContainsKey(Enumerations.Category.Equipment) AndAlso Not order.Confirmations(Enumerations.Category.Equipment).Appointment Is Nothing Then
                        If order.Confirmations.ContainsKey(Enumerations.Category.Equipment) Then
                            list.Add(Enumerations.ScheduleType.Type3, order.Confirmations(Enumerations.Category.Equipment).Appointment)
                        End If
                    End If
                Else
                    For Each oc As BLOrderConfirmation In order.Confirmations.Values
                        If Not oc.Appointment Is Nothing Then
                            list.Add(oc.Schedules.Type, DirectCast(oc.Appointment, IOrder.IAppointment))
                        End If
                    Next
                End If
            End If
            SetSession("OrderManager", ValuesForSetSession)
        Catch ae As ApplicationException
            BLCommon.LogException(ae, ExceptionSeverity.Failure)
            Throw ae
        Catch ex As Exception
            Dim appEx As New ApplicationException("Cannot retrive Appointments", ex)
            BLCommon.LogException(appEx, ExceptionSeverity.Failure)
            Throw appEx
        End Try
    End Sub

    ''' <summary>
    ''' Clears the cart of the catalog manager matching the account's affiliate ID and saves that
    ''' manager back; failures are logged as Minor yet still rethrown.
    ''' </summary>
    Public Overrides Sub ClearShoppingCart(ByVal trackingID As String)
        Try
            PopulateLocalVariables(trackingID)
            Dim catalog As BLProductCatalog
            Dim amgr As New BLAccountManager(Session("AccountManager"))
            If amgr.account.AffliateID = CommonEntities.Library.Common.m_RENNOTOR_AFFLIATE_ID Then
                'Retrieve the catalog information from the catalog manager and process the catalog that has all the objects
                Dim cmgr As New BLCatalogManager(Session("CatalogManager"))
                catalog = cmgr.ProductCatalog
                catalog.ClearCart()
                SetSession("CatalogManager", cmgr.ValuesForSetSession)
            Else
                Dim axm As New BLAffliateCatalogManager(Session("AffiliateCatalogManager"))
                catalog = axm.ProductCatalog
                catalog.ClearCart()
                SetSession("AffiliateCatalogManager", axm.ValuesForSetSession)
            End If
        Catch ex As Exception
            Dim appEx As New ApplicationException("Cannot Clear cart", ex)
            BLCommon.LogException(appEx, ExceptionSeverity.Minor)
            Throw appEx
        End Try
    End Sub

    ''' <summary>
    ''' Builds an HTML confirmation email from the "OrderConfirmationEMail" content template, fills
    ''' its placeholders from the account, order and cart, and sends it through the remote support
    ''' provider. Any exception is logged as Minor and turns into False, so email trouble never
    ''' reaches the caller as an exception.
    ''' </summary>
    Public Overrides Function SendOrderConfirmationEmail(ByVal trackingID As String) As Boolean
        Dim strTo As String = String.Empty
        Dim strSubject As String = "Your Northwind.example Order Confirmation Information"
        Dim strFrom As String
        Dim body As New StringBuilder

        ' Reloads the order, then reads the sender address from the "ORDER_EMAIL_SENDER"
        ' application value.
        Try
            PopulateLocalVariables(trackingID)

            'GET 3 things A) who needs the email, B) A wrapper message for the items dynamic content tso wrap and C) the Items (from cart) content to be siaplyed in B
            strFrom = DirectCast(System.Web.HttpContext.Current.Application("ORDER_EMAIL_SENDER"), String)

            'Moved to using the Content Manager to get the Subject, Msg Text etc. Elso bring the Account Manager information here
            '--- GET TEXT FOR EMAIL ----------------
            Dim amgr As New BLAccountManager(Session("AccountManager"))
            Dim accountx As IAccount = amgr.account
            Dim catalog As ICatalog
            'Fetch the current catalog from the session
            If amgr.account.AffliateID = CommonEntities.Library.Common.m_RENNOTOR_AFFLIATE_ID Then
                Dim cmgr As New BLCatalogManager(Session("CatalogManager"))
                catalog = cmgr.ProductCatalog
            Else
                Dim amgrAffiliate As New BLAffliateCatalogManager(Session("AffiliateCatalogManager"))
                catalog = amgrAffiliate.ProductCatalog
            End If

            '--- GET EMAIL ADDRESS FOR Customer----------------
            If accountx.Person.Email.Count = 0 Then
                BLCommon.LogException(New ApplicationException("Email information is not available"), ExceptionSeverity.Minor)
                Return False
            Else
                ' The recipient is the last address flagged primary; when none is flagged, the
                ' first address in the collection is used.
                If accountx.Person.Email Is Nothing OrElse accountx.Person.Email.Count = 0 Then
                    Return False
                Else
                    For Each e As IAccount.IMember.IEmail In accountx.Person.Email
                        If e.IsPrimary Then
                            strTo = e.MailID
                        End If
                    Next
                    If strTo.Equals(String.Empty) Then
                        strTo = accountx.Person.Email(0).MailID
                    End If
                End If
            End If

            Dim cm As BLContentManager
            ' This subject replaces the one set at the declaration, so it is the one sent.
            strSubject = "Your Northwind Order Confirmation Information"

            '-----  GET MESSAGE TO SEND Via Content Manager using GROUP of CONTENT ITEMS -----
            cm = New BLContentManager(Session("ContentManager"))
            ' When the template comes back Nothing or empty, no email is sent and the method still
            ' returns True.
            Dim msg As String = cm.GetContent(trackingID, "OrderConfirmationEMail", "1", OwnerType.BusinessLogic.ToString)

            If Not msg Is Nothing AndAlso Not msg = String.Empty Then
                body = New StringBuilder(msg)

                ' StringBuilder.Replace changes every occurrence, so a placeholder may appear
                ' several times in the template.
                With accountx
                    body.Replace("{FirstName}", .Person.FirstName)
                    body.Replace("{LastName}", .Person.LastName)
                    With .Address
                        body.Replace("{Street}", .Street1)
                        body.Replace("{Apt}", .Street2)
                        body.Replace("{City}", .City)
                        body.Replace("{State}", .State)
                        body.Replace("{Zip}", .Zip)
                    End With
                    ' Without a billing address, the billing placeholders repeat the service
                    ' address.
                    If Not .BillingAddress Is Nothing Then
                        With .BillingAddress
                            body.Replace("{BillStreet}", .Street1)
                            body.Replace("{BillApt}", .Street2)
                            body.Replace("{BillCity}", .City)
                            body.Replace("{BillState}", .State)
                            body.Replace("{BillZip}", .Zip)
                        End With
                    Else
                        With .Address
                            body.Replace("{BillStreet}", .Street1)
                            body.Replace("{BillApt}", .Street2)
                            body.Replace("{BillCity}", .City)
                            body.Replace("{BillState}", .State)
                            body.Replace("{BillZip}", .Zip)
                        End With
                    End If
                End With

                ' The order date is the server's current date at send time, not the moment the
                ' order was submitted.
                body.Replace("{OrderMonth}", Now.Month.ToString)
                body.Replace("{OrderDay}", Now.Day.ToString)
                body.Replace("{OrderYear}", Now.Year.ToString)

                If Not order Is Nothing AndAlso Not order.Confirmations Is Nothing Then
                    Dim iCount As Integer = 1
                    Dim orderConfirmation As IOrder.IOrderConfirmation
                    Dim itemContent As New StringBuilder("")
                    Dim products As String

                    ' Confirmations are numbered 1, 2, 3 in dictionary order for the {ProductN},
                    ' {SDN} and {STN} placeholders. {ConfirmationNumber} is replaced on the first
                    ' pass, so later confirmations find no placeholder left and the email shows
                    ' the first confirmation's number.
                    For Each key As Enumerations.Category In order.Confirmations.Keys
                        orderConfirmation = order.Confirmations(key)
                        If Not orderConfirmation Is Nothing Then
                            'Replace the confirmation number
                            body.Replace("{ConfirmationNumber}", orderConfirmation.Confirmation.Number)
                            'Get Service Plan or Budle confirmed and its Category for mapping to Items in email template
                            Dim offConfirmation As BLOrderConfirmation = DirectCast(orderConfirmation, BLOrderConfirmation)
                            ' NoAppointment confirmations are looked up among bundles, each
                            ' listing its price and then the features of every child service plan;
                            ' other categories are looked up among service plans.
                            If key = Enumerations.Category.NoAppointment Then
                                If catalog.Bundles.ContainsKey(offConfirmation.OfferID) Then
                                    'Get the product name. Assuming we can get bundle or ServicePlan 
                                    Dim bd As BLBundle = DirectCast(catalog.Bundles(offConfirmation.OfferID), BLBundle)
                                    products = bd.Name
                                    itemContent.Append("<tr><td valign=""top"">" & products & "</td><td valign=""top"">" & String.Format("{0:C}", bd.Price) & "</td></tr>")
                                    For Each bspl As BLServicePlan In bd.Children.Values
                                        'Put this in a function to handle the SO CUstomization case
                                        FindCustomizations(bspl, itemContent)
                                    Next
                                End If
                            Else
                                If catalog.ServicePlans.ContainsKey(offConfirmation.OfferID) Then
                                    Dim spl As BLServicePlan = DirectCast(catalog.ServicePlans(offConfirmation.OfferID), BLServicePlan)
                                    products = spl.Name
                                    itemContent.Append("<tr><td valign=""top"">" & products & "</td><td valign=""top"">" & String.Format("{0:C}", spl.Price) & "</td></tr>")
                                    FindCustomizations(spl, itemContent)
                                End If
                            End If
                            ' products keeps its earlier value when the offer is in neither
                            ' collection, and it is Nothing on the first pass, which Replace
                            ' treats as an empty replacement.
                            body.Replace("{Product" & iCount.ToString() & "}", products)
                            If Not offConfirmation.Appointment Is Nothing Then
                                body.Replace("{SD" & iCount.ToString() & "}", offConfirmation.Appointment.InstallDate)
                                body.Replace("{ST" & iCount.ToString() & "}", offConfirmation.Appointment.StartTime)
                            End If
                            iCount = iCount + 1
                        End If
                    Next
                    itemContent.Append("")
                    body.Replace("{Items}", itemContent.ToString)
                Else
                    ' With no order, the {Items} placeholder stays in the template and a fixed
                    ' notice is appended after the template text.
                    body.Append("We need more information to finish your order")
                    body.Append(vbCrLf)
                    body.Append("A Customer Care Representative will chat with you in just a moment.")
                    body.Append(vbCrLf)
                    body.Append("If you experience any difficulties, please call us at 1-800-555-0100")
                    body.Append(vbCrLf)

                End If

                'Clear any unused placeholders
                For iCount As Integer = 1 To 3
                    ' Slots 1 to 3 that no confirmation filled are emptied; a template with more
                    ' than three slots keeps the extra placeholders as they are.
                    body.Replace("{Product" & iCount.ToString() & "}", String.Empty)
                    body.Replace("{SD" & iCount.ToString() & "}", String.Empty)
                    body.Replace("{ST" & iCount.ToString() & "}", String.Empty)
                Next

                ' Totals come from the cart and are formatted as currency in the current culture's
                ' format.
                body.Replace("{MonthlyTotal}", String.Format("{0:C}", catalog.Cart.MonthlyTotal))
                body.Replace("{OneTimeTotal}", String.Format("{0:C}", catalog.Cart.OneTimeTotal))
                body.Replace("{GrandTotal}", String.Format("{0:C}", catalog.Cart.GrandTotal))

                Dim provider As ISupportProvider = DirectCast(Activator.GetObject(GetType(ISupportProvider), HttpContext.Current.Application("RemoteURL_SupportProvider")), ISupportProvider)
                provider.SendEMail(strFrom, strTo, strSubject, body.ToString, True)
            End If
            Return True
        Catch ex As Exception
            Dim appEx As New ApplicationException("Cannot send Order Confirmation Email", ex)
            BLCommon.LogException(appEx, ExceptionSeverity.Minor)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Appends one HTML table row, with name and currency price, for each selected feature worth
    ''' showing. A feature without children is listed when selected and LeafLevel. For a feature
    ''' with children, its selected children not priced OneTime are listed if LeafLevel, or if
    ''' Parent2 and in one of the four listed categories; the parent itself is then not listed.
    ''' </summary>
    Private Sub FindCustomizations(ByVal sp As BLServicePlan, ByVal itemsContent As StringBuilder)
        'Loop through all the service plans features and retrieve all the selected features under this service
        For Each bfeat As BLFeature In sp.Features.Values
            If bfeat.Children Is Nothing OrElse bfeat.Children.Count = 0 Then
                If bfeat.ISSelected = True AndAlso bfeat.FeatureType = FeatureType.LeafLevel Then
                    itemsContent.Append("<tr><td valign=""top"">" & bfeat.Name & "</td><td valign=""top"">" & String.Format("{0:C}", bfeat.Price) & "</td></tr>")
                End If
            Else
                For Each bt As BLFeature In bfeat.Children.Values
                    If bt.ISSelected = True AndAlso Not bt.PriceFrequency = BLPriceFrequency.OneTime Then
                        If bt.FeatureType = FeatureType.LeafLevel Then
                            itemsContent.Append("<tr><td valign=""top"">" & bt.Name & "</td><td valign=""top"">" & String.Format("{0:C}", bt.Price) & "</td></tr>")
                        ElseIf bt.FeatureType = FeatureType.Parent2 Then
                            Select Case bt.FeatureCategory
                                Case FeatureCategory.BasicCableEquipment, FeatureCategory.PremiumCableEquipment, FeatureCategory.Phone, FeatureCategory.HSI
                                    itemsContent.Append("<tr><td valign=""top"">" & bt.Name & "</td><td valign=""top"">" & String.Format("{0:C}", bt.Price) & "</td></tr>")
                                Case Else
                                    Continue For
                            End Select
                        End If
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Drops as many leading characters as the Offer key's integer value has digits, undoing the
    ''' concatenation used to build cart keys; if that value were 12, the key "12345" would give
    ''' "345". A string shorter than the prefix makes Substring throw.
    ''' </summary>
    Private Shared Function ConvertToActualOfferID(ByVal offerID As String) As String
        Dim ix As Integer = CommonElementKey.Offer
        Return offerID.Substring(ix.ToString.Length)
    End Function

    ''' <summary>
    ''' Drops the Feature key's digit count plus two more characters from the front of a choice ID
    ''' before it is sent; an ID shorter than that makes Substring throw.
    ''' </summary>
    Private Shared Function ConvertToActualChoiceID(ByVal id As String) As String
        Dim ix As Integer = CommonElementKey.Feature
        Return id.Substring(ix.ToString.Length + 2)
    End Function

#Region "EBS - ELOA related methods"

    ''' <summary>
    ''' Copies each argument onto a GetELOARequest, sends it to the services provider reached
    ''' through the "RemoteURL_EBSServicesProvider" application URL, and reports True only for a
    ''' result code of OK. A Nothing response, a Nothing result, any other code or any exception
    ''' gives False; exceptions are logged as Minor and never rethrown.
    ''' </summary>
    Public Overrides Function SendELOA(ByVal trackingID As String, ByVal userIDField As String, ByVal passwordField As String, ByVal eLOANameField As String, ByVal versionField As String, ByVal dNISField As String, ByVal telephoneNbrField As String, ByVal firstNameField As String, ByVal lastNameField As String, ByVal affiliateIDField As String, ByVal affiliateNameField As String, ByVal affiliateTypeField As String, ByVal decisionMakerField As String, ByVal securityTypeField As String, ByVal securityValueField As String, ByVal localField As String, ByVal localTollField As String, ByVal longDistanceField As String, ByVal e911Field As String, ByVal statusField As String, ByVal reasonCodeField As String, ByVal wTNsField() As String) As Boolean
        Dim blnReturn As Boolean
        Try
            'Call PopulateLocalVariables
            PopulateLocalVariables(trackingID)
            Dim ELOARequest As GetELOARequest = New GetELOARequest
            Dim ELOAResponse As GetELOAResponse = New GetELOAResponse
            ELOARequest.AffiliateID = affiliateIDField
            ELOARequest.AffiliateName = affiliateNameField
            ELOARequest.AffiliateType = affiliateTypeField
            ELOARequest.DecisionMaker = decisionMakerField
            ELOARequest.DNIS = dNISField
            ELOARequest.E911 = e911Field
            ELOARequest.ELOAName = eLOANameField
            ELOARequest.FirstName = firstNameField
            ELOARequest.LastName = lastNameField
            ELOARequest.Local = localField
            ELOARequest.LocalToll = localTollField
            ELOARequest.LongDistance = longDistanceField
            ELOARequest.Password = passwordField
            ELOARequest.ReasonCode = reasonCodeField
            ELOARequest.SecurityType = securityTypeField
            ELOARequest.SecurityValue = securityValueField
            ELOARequest.Status = statusField
            ELOARequest.TelephoneNbr = telephoneNbrField
            ELOARequest.UserID = userIDField
            ELOARequest.Version = versionField
            ELOARequest.WTNs = wTNsField

            'Get the Provider Interface object
            Dim eBSProvider = DirectCast(Activator.GetObject(GetType(IEBSServicesProvider), _
                                                                HttpContext.Current.Application("RemoteURL_EBSServicesProvider")), IEBSServicesProvider)
            'Call GetELOA Method of EBSService returns  ELOAResponse object
            ELOAResponse = DirectCast(eBSProvider.GetELOA(ELOARequest), GetELOAResponse)

            'Verify the results from EBS
            If Not ELOAResponse Is Nothing Then
                If Not ELOAResponse.Result Is Nothing Then
                    ' Each failure code is listed separately, but all of them lead to False; only
                    ' ResultReturnCode.OK succeeds.
                    Select Case ELOAResponse.Result.ReturnCode
                        Case ResultReturnCode.OK
                            blnReturn = True
                        Case ResultReturnCode.Error
                            blnReturn = False
                        Case ResultReturnCode.ApiTokenIDerror
                            blnReturn = False
                        Case ResultReturnCode.ApiSourceerror
                            blnReturn = False
                        Case ResultReturnCode.ApiValidationerror
                            blnReturn = False
                        Case ResultReturnCode.XmlHttpPosterror
                            blnReturn = False
                        Case Else
                            blnReturn = False
                    End Select
                Else
                    blnReturn = False
                End If
            Else
                blnReturn = False
            End If
        Catch ex As Exception
            Dim appEx As New ApplicationException("ELOA details have not been sent due to an exception. . .", ex)
            BLCommon.LogException(appEx, ExceptionSeverity.Minor)
            blnReturn = False
        End Try
        Return blnReturn
    End Function

#End Region

#End Region

End Class
