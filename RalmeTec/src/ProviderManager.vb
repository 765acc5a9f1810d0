' Turns provider-neutral order and cancel requests into SOAP calls against a G2BV41 web service
' and maps the replies back into library response objects. The constructor reads flags and catalog
' settings from ASP.NET application state, creates the database handle and, on two named hosts,
' installs a process-wide certificate validation callback. It therefore needs HttpContext.Current,
' as both operations do later. SubmitOrder and CancelOrder share one sequence: cast the request,
' build a fresh proxy whose URL, optional Basic credentials and optional client certificate come
' from application settings, fill the SOAP request, call it, then check for a null reply, a
' non-SUCCESS result and a missing confirmation. Failures come back as flagged response objects,
' not thrown exceptions.
#Region " Imports "

Imports DraviVio.CommonEntities
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data

#End Region

#Region " Namespaces "

Partial Public Class ProviderManager : Inherits DraviVio.CommonEntities.Library.IRalmeTec

#Region " Class Variables "

    ''' <summary>
    ''' Proxy for the submit call, replaced with a new G2BV41 instance on each SubmitOrder call
    ''' before its URL, credentials and certificate are set.
    ''' </summary>
    Private _wsSubmitOrder As WSG2B.G2BV41
''' <summary>
''' Proxy for the cancel call, rebuilt on each CancelOrder call in the same way as the submit proxy.
''' </summary>
Private _wsCancelOrder As WSG2B.G2BV41
Private _wsScheduleInstall As WSG2B.G2BV41
    Private _wsAuthenticate As WSG2B.G2BV41
    Private _wsG2BV41 As WSG2B.G2BV41

    Private _cmd As DbCommand
    Private _db As Database
    ''' <summary>
    ''' Environment indicator set only by the default constructor from the application-state "LIVE"
    ''' entry.
    ''' </summary>
    Private _blnLIVE As Boolean = False
    ''' <summary>
    ''' Holds the application-state value under the TelephoneFeatureID key, or an empty string when
    ''' that key is absent.
    ''' </summary>
    Private _strtelephoneFeatureID As String = String.Empty
    Private Const _cstrTelephoneFeature As String = "TelephoneFeatureID"
    Private Const _strNumOfComputers As String = "NumOfComputersID"
    ''' <summary>
    ''' Filled from a single "id,price" application setting split at its first comma; for example
    ''' "ABC,12.50" gives the ID "ABC" and the price 12.50 in the next field.
    ''' </summary>
    Private _strnumOfComputersID As String = String.Empty
    ''' <summary>
    ''' Stays 0 when the setting is absent, and Decimal.TryParse also leaves 0 when the text after
    ''' the comma is not a valid number.
    ''' </summary>
    Private _decnumOfComputersPrice As Decimal = 0.0

    Private _blnaffiliate_notrennotor As Boolean = False
    Private _strContentParams As String
Private _dctCatalogContent As Dictionary(Of String, String)
    Private _dctCatalogContentDetail As Dictionary(Of String, String)
    Private _intRegionID As Integer
    Private _intKMAId As Integer
    Private _intBillingStationID As Integer
    Private _strFTAID As String
    ''' <summary>
    ''' Set only by the version-taking constructor; the default constructor leaves it empty.
    ''' </summary>
    Private _strVersion As String = String.Empty
#End Region

#Region " Constructors "
    ''' <summary>
    ''' Default Constructor to initialize the environment indicator variable
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' The boxed application value is compared with the exact string "true", so a value of
        ' "True" or "TRUE" leaves the flag False.
        Dim blnLIVE As Boolean = System.Web.HttpContext.Current.Application("LIVE").Equals("true")

        If blnLIVE Then
            _blnLIVE = True
        Else
            _blnLIVE = False
        End If

        ' A missing TelephoneFeatureID entry gives an empty string; a present entry that is not a
        ' String also ends as Nothing through TryCast.
        If System.Web.HttpContext.Current.Application(_cstrTelephoneFeature) Is Nothing Then
            _strtelephoneFeatureID = String.Empty
        Else
            _strtelephoneFeatureID = TryCast(System.Web.HttpContext.Current.Application(_cstrTelephoneFeature), String)
End If

If System.Web.HttpContext.Current.Application(_strNumOfComputers) Is Nothing Then
            _strnumOfComputersID = String.Empty
        Else
            ' Only the first comma splits the value: "X,1,2" gives the ID "X" and the text "1,2"
            ' for the price, which fails TryParse and leaves the price at 0.
            Dim strNumOf As String = TryCast(System.Web.HttpContext.Current.Application(_strNumOfComputers), String)
            Dim coma As Integer = strNumOf.IndexOf(",")
            _strnumOfComputersID = strNumOf.Substring(0, coma)
            ' The length argument coma + 1 .. end takes everything after the comma; with
            ' "ABC,12.50" coma is 3, so Substring(4, 5) yields "12.50".
            Decimal.TryParse(strNumOf.Substring(coma + 1, strNumOf.Length - coma - 1), _decnumOfComputersPrice)
        End If

        ' The Enterprise Library factory resolves the named connection string from configuration;
        ' a missing name makes the constructor throw.
        Me.DB = DatabaseFactory.CreateDatabase("Rennotor.Website.WS.CommerceEngineConnectionString")


        ' Host names are lower-cased first, so the match ignores case; only the second pair of
        ' hosts changes anything.
        Select Case System.Environment.MachineName.ToLower()
            Case "appserver03", "appserver04"

            ' ServicePointManager is process-wide, so this callback governs every HTTPS connection
            ' made afterwards in the process, not just this provider's calls.
            Case "webserver68", "webserver69"
                ' only needed due to current webserver.
                System.Net.ServicePointManager.ServerCertificateValidationCallback = _
                New System.Net.Security.RemoteCertificateValidationCallback(AddressOf ValidateCertificate)

            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Certificate callback that accepts a server certificate only when the framework reports no
    ''' SSL policy errors at all; any name mismatch, chain error or missing certificate makes it
    ''' return False and the connection fails.
    ''' </summary>
    Private Function ValidateCertificate(sender As Object, pCertificate As System.Security.Cryptography.X509Certificates.X509Certificate, pChain As System.Security.Cryptography.X509Certificates.X509Chain, sslPolicyErrors As System.Net.Security.SslPolicyErrors) As Boolean
        Return sslPolicyErrors = System.Net.Security.SslPolicyErrors.None
    End Function

    ''' <summary>
    ''' Constructor that sets the version.
    ''' </summary>
    ''' <param name="pstrVersion"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pstrVersion As String)
        ' MyClass.New runs this class's default constructor, so all application-state reads and
        ' the database setup happen before the version is stored.
        MyClass.New()
        _strVersion = pstrVersion
    End Sub
#End Region

#Region " Properties "
    ''' <summary>
    ''' DB - Database property;
    ''' </summary>
    ''' <value>Value to set on DB</value>
    ''' <returns>Database</returns>
    ''' <remarks></remarks>
    Private Property DB() As Database
        Get
            ' Private accessor over _db; the default constructor assigns it through the setter.
            Return Me._db
        End Get
        Set(ByVal value As Database)
            Me._db = value
        End Set
    End Property

    ''' <summary>
    ''' CMD - Command Data for to be used by Procs that rely on the Enterprise Library DBCommandWrapper class object, i.e. not this syntax GetStoredProcCommand(SQLStringWithCommandType.StoredProcedure, strProcName)
    ''' </summary>
    ''' <value>Value to set on CMD</value>
    ''' <returns>DbCommand</returns>
    ''' <remarks></remarks>
    Private Property CMD() As DbCommand
        Get
            Return Me._cmd
        End Get
        Set(ByVal value As DbCommand)
            Me._cmd = value
        End Set
    End Property

#End Region

#Region " Methods "

    ''' <summary>
    ''' Maps a WELRAVIOSubmitOrderRequest onto a WSG2B.SubmitOrder, sends it, and on success returns
    ''' a response carrying the service's tracking, MSO and address IDs, one ConfirmationType per
    ''' returned confirmation, result code and eligibility. A request of another type, an unknown
    ''' customization item type, a null reply, a non-SUCCESS result or a reply without confirmations
    ''' each produce a response filled by FormatWELRAVIOCommonResponse. SOAP faults and other
    ''' exceptions fill the exception fields instead. Moving requests return Nothing.
    ''' </summary>
    Public Overrides Function SubmitOrder(ByVal pobjRequest As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults
        Dim objRequest As DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOSubmitOrderRequest
        Dim objResponse As DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOSubmitOrderResponse = Nothing

        Dim wsSubmitOrder As New WSG2B.SubmitOrder

        Dim searchObj As DraviVio.CommonEntities.Library.EntityWELRAVIOServices.OfferOrderTypeWELRAVIOOrder


        Dim choices() As String    ' these are choice ids
        Dim choiceIDs As List(Of String)

        ' Filled from the reply; stays Nothing when the service sends no confirmations, which
        ' later selects the no-confirmation error path.
        Dim WELRAVIO_confirmations() As WSG2B.ConfirmationType = Nothing
        Dim WELRAVIO_offerOrders() As WSG2B.OfferOrderType = Nothing
        Dim WELRAVIO_discountOrders() As WSG2B.DiscountOrderType = Nothing
        Dim WELRAVIO_customizationOrders() As WSG2B.CustomizationOrderType = Nothing
        Dim WELRAVIO_shippingAddress As WSG2B.UnparsedUSAddressType = Nothing
        Dim WELRAVIO_creditCard As WSG2B.CreditCardType = Nothing
        Dim WELRAVIO_eligibility As DraviVio.CommonEntities.Library.EntityWELRAVIOServices.EligibilityType
        Dim wsResponse As New WSG2B.SubmitOrderResponse
        Dim WELRAVIO_confirmationTypes As New List(Of DraviVio.CommonEntities.Library.EntityWELRAVIOServices.ConfirmationType)
        ' Reassigned per confirmation in the reply loop, so each ConfirmationType receives its own
        ' list.
        Dim WELRAVIO_installWindows As New List(Of DraviVio.CommonEntities.Library.EntityWELRAVIOServices.InstallWindowType)
        Dim OfferOrderCount As Integer = 0
        Dim CustomizationOrderCount As Integer = 0
        Dim ChoiceIDCount As Integer = 0

        Try
            ' TryCast yields Nothing for any other request type, which routes to the
            ' invalid-request branch near the end rather than throwing.
            objRequest = TryCast(pobjRequest, DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOSubmitOrderRequest)
            If objRequest IsNot Nothing Then
                ' Logging happens before the moving check, so moving requests are logged even
                ' though nothing is sent for them.
                LogOrder(pobjRequest)

                ' Callers get Nothing here, not a response object, so they must handle a null
                ' result for moving orders.
                If objRequest.IsMoving Then
                    Return Nothing
                End If

                If objRequest.OfferOrder IsNot Nothing Then
                    ' ReDim takes the upper bound, so Count - 1 sizes the array exactly: three
                    ' offers give indices 0 to 2, and an empty list gives a zero-length array.
                    ReDim WELRAVIO_offerOrders(objRequest.OfferOrder.Count - 1)
                    OfferOrderCount = 0
		For Each searchObj In objRequest.OfferOrder
			WELRAVIO_offerOrders(OfferOrderCount) = New WSG2B.OfferOrderType()

                        WELRAVIO_offerOrders(OfferOrderCount).AffiliateInstall = searchObj.AffiliateInstall
                        WELRAVIO_offerOrders(OfferOrderCount).AffiliateLineID = searchObj.AffiliateLineID
                        WELRAVIO_offerOrders(OfferOrderCount).AffiliateOrderID = searchObj.AffiliateOrderID

                        ' Reset for each offer so an offer without customizations sends Nothing
                        ' instead of reusing the previous offer's array.
                        WELRAVIO_customizationOrders = Nothing
                        If searchObj.Customization IsNot Nothing Then
				' Sized like the offer array; CustomizationOrderCount restarts at 0 per offer
				' because it indexes this fresh array.
				ReDim WELRAVIO_customizationOrders(searchObj.Customization.Count - 1)
				CustomizationOrderCount = 0
                            For Each [cObj] As DraviVio.CommonEntities.Library.EntityWELRAVIOServices.CustomizationTypeOrder In searchObj.Customization

                                WELRAVIO_customizationOrders(CustomizationOrderCount) = New WSG2B.CustomizationOrderType()
					WELRAVIO_customizationOrders(CustomizationOrderCount).CustomizationID = [cObj].CustomizationID
					If [cObj].Items IsNot Nothing Then
						' Each customization carries a single Items object, so the outgoing Items
						' array always has exactly one slot.
						WELRAVIO_customizationOrders(CustomizationOrderCount).Items = New Object(0) {}
						Dim objType As Object

                                    objType = [cObj].Items
						' Types are matched by full name, not by TypeOf, so only these exact types
						' qualify: an Integer or String passes through unchanged, while the two
						' order types are converted to their SOAP counterparts below.
						If objType.GetType().FullName = GetType(Integer).FullName OrElse objType.GetType().FullName = GetType(String).FullName Then
                                        WELRAVIO_customizationOrders(CustomizationOrderCount).Items(0) = objType
						ElseIf objType.GetType().FullName = GetType _
						(DraviVio.CommonEntities.Library.EntityWELRAVIOServices.SelectionTypeOrder).FullName Then
                                        ' Restarts per selection because it indexes the choices
                                        ' array rebuilt just below.
                                        ChoiceIDCount = 0
                                        Dim selectionTypeOrderObj As DraviVio.CommonEntities.Library.EntityWELRAVIOServices.SelectionTypeOrder = _
                                            TryCast(objType, DraviVio.CommonEntities.Library.EntityWELRAVIOServices.SelectionTypeOrder)

                                        choiceIDs = selectionTypeOrderObj.ChoiceIDs
                                        ' ReDim allocates a new array each time, so every
                                        ' SelectionOrderType keeps its own choice list; for
                                        ' ChoiceIDs {"A","B"} the array is {"A","B"} and becomes
                                        ' ChoiceID of the outgoing selection.
                                        ReDim choices(choiceIDs.Count - 1)
                                        For Each choiceId As String In choiceIDs
                                            choices(ChoiceIDCount) = choiceId
                                            ChoiceIDCount += 1
                                        Next
                                        Dim welravioSelectionOrder As New WSG2B.SelectionOrderType
                                        welravioSelectionOrder.ChoiceID = choices
                                        WELRAVIO_customizationOrders(CustomizationOrderCount). _
                                            Items(0) = welravioSelectionOrder

                                    ElseIf objType.GetType().FullName = GetType _
							(DraviVio.CommonEntities.Library.EntityWELRAVIOServices.InputTextTypeOrder).FullName Then

                                        ' Copies the text identifier and the entered value into
                                        ' the SOAP input-text item.
                                        Dim inputTextTypeObj As DraviVio.CommonEntities.Library.EntityWELRAVIOServices.InputTextTypeOrder = _
                                            TryCast(objType, DraviVio.CommonEntities.Library.EntityWELRAVIOServices.InputTextTypeOrder)
                                        Dim welraVioInputTextOrder As New WSG2B.InputTextOrderType
                                        welraVioInputTextOrder.TextID = inputTextTypeObj.TextID
                                        welraVioInputTextOrder.Value = inputTextTypeObj.Value
                                        WELRAVIO_customizationOrders(CustomizationOrderCount).Items(0) = welraVioInputTextOrder
                                    Else
                                        ' Any other item type stops the whole submission before
                                        ' the web service is called, returning an invalid-input
                                        ' response naming this method.
                                        If objResponse Is Nothing Then _
                                            objResponse = New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOSubmitOrderResponse
                                        FormatWELRAVIOCommonResponse(objResponse, Constant.EXCEPTION_INVALID_INPUT_SUBMITORDER_CODE, _
                                            System.Reflection.MethodBase.GetCurrentMethod().Name + " Item Collection in not of a valid type.")
                                        Return objResponse
                                    End If

                                End If
                                ' Advances even when Items is Nothing, leaving that customization
                                ' with an ID and no Items.
                                CustomizationOrderCount += 1
                            Next
                        End If

                        ' Customization, OfferID and Version are set after the customization loop,
                        ' so an early invalid-input return leaves this offer unsent.
                        WELRAVIO_offerOrders(OfferOrderCount).Customization = WELRAVIO_customizationOrders
                        WELRAVIO_offerOrders(OfferOrderCount).OfferID = searchObj.OfferID
                        WELRAVIO_offerOrders(OfferOrderCount).Version = searchObj.Version
                        OfferOrderCount += 1
                    Next
                End If

                If objRequest.Discount IsNot Nothing Then

                    ' Same exact sizing as the offer array; OfferOrderCount is reused here only as
                    ' the discount index and is reset to 0 first.
                    ReDim WELRAVIO_discountOrders(objRequest.Discount.Count - 1)
                    OfferOrderCount = 0
                    For Each dObj As DraviVio.CommonEntities.Library.EntityWELRAVIOServices.DiscountTypeOrder In objRequest.Discount

                        WELRAVIO_discountOrders(OfferOrderCount) = New WSG2B.DiscountOrderType()
                        WELRAVIO_discountOrders(OfferOrderCount).DiscountID = dObj.DiscountID
                        OfferOrderCount += 1
                    Next
                End If

                If objRequest.CreditCard IsNot Nothing Then
                    ' Card fields are copied one by one; the billing address is converted by
                    ' BuildAddress only when present, otherwise left unset.
                    WELRAVIO_creditCard = New WSG2B.CreditCardType()
                    WELRAVIO_creditCard.Number = objRequest.CreditCard.Number
                    WELRAVIO_creditCard.Expiration = objRequest.CreditCard.Expiration
                    WELRAVIO_creditCard.SecurityCode = objRequest.CreditCard.SecurityCode
                    WELRAVIO_creditCard.BillingFullName = objRequest.CreditCard.BillingFullName
                    WELRAVIO_creditCard.BillingPhone = objRequest.CreditCard.BillingPhone
                    If objRequest.CreditCard.BillingAddress IsNot Nothing Then _
                        WELRAVIO_creditCard.BillingAddress = BuildAddress(objRequest.CreditCard.BillingAddress)
                End If

                If objRequest.ShippingAddress IsNot Nothing Then
                    ' Without a shipping address the SOAP request carries Nothing for it.
                    WELRAVIO_shippingAddress = BuildAddress(objRequest.ShippingAddress)
                End If

                ' Held in locals because the reply's values overwrite them after the call and are
                ' what the successful response carries.
                Dim CID As Integer = objRequest.TrackingID
                Dim MSOID As Integer = objRequest.MSOID
                Dim AID As String = objRequest.AddressID
                Dim Resend As Integer = objRequest.Resend

                Dim objContext As System.Web.HttpContext = System.Web.HttpContext.Current

                'This was disabled during the CWA Password reset and approved in the meeting on 10/30/2013
                WELRAVIO_eligibility = Nothing

	' A new proxy per call, so settings changed in application state take effect on the next
	' submission.
	_wsSubmitOrder = New WSG2B.G2BV41()

                ' A missing or malformed URL setting makes the Uri constructor throw, which the
                ' general Catch turns into an exception response.
                Dim tempuri As New Uri(TryCast(objContext.Application("RALMETEC_SUBMITORDERWEBSERVICE.URL"), _
                     String))
	_wsSubmitOrder.Url = tempuri.ToString()

                ' Convert.ToBoolean returns False for a missing setting, so authentication is off
                ' unless the setting parses as true.
                Dim blnauthenticate As Boolean = Convert.ToBoolean _
                  (objContext.Application("RALMETEC_SUBMITORDERWEBSERVICE.AUTHENTICATIONREQUIRED"))

                If blnauthenticate Then
                    Dim auth As New Net.NetworkCredential(TryCast(objContext.Application _
                        ("RALMETEC_SUBMITORDERWEBSERVICE.USER"), _
                        String), TryCast(objContext.Application("RALMETEC_SUBMITORDERWEBSERVICE.PASSWORD"), String))

                    ' GetCredential on a NetworkCredential returns the credential itself, so the
                    ' proxy sends the configured user and password for any auth scheme.
                    Dim mycredentials As Net.ICredentials = auth.GetCredential(tempuri, "Basic")

		_wsSubmitOrder.Credentials = mycredentials
                End If

                ' Load certificate from cert file
                If objContext.Application("WELRAVIO4_1_CERTIFICATE_FILE_PATH") IsNot Nothing Then
                    ' A blank or whitespace-only path is ignored; a non-blank path is loaded with
                    ' CreateFromCertFile, which throws if the file cannot be read.
                    If objContext.Application("WELRAVIO4_1_CERTIFICATE_FILE_PATH").ToString().Trim() <> "" Then
                        _wsSubmitOrder.ClientCertificates.Add(System.Security.Cryptography.X509Certificates.X509Certificate.CreateFromCertFile( _
                        CType(objContext.Application("WELRAVIO4_1_CERTIFICATE_FILE_PATH"), [String])))
                    End If
                End If

                ' 3. define submitorder
                ' 5. make soap call
                ' 6. check for soap faults.
                ' 7. load the response ojects
                ' 8. validate the save message

                ' 3. define submitorder
                wsSubmitOrder = New WSG2B.SubmitOrder
                ' Either array stays Nothing when the request had no offers or discounts, and is
                ' sent that way.
                wsSubmitOrder.OfferOrder = WELRAVIO_offerOrders
                wsSubmitOrder.Discount = WELRAVIO_discountOrders

                wsSubmitOrder.FirstName = objRequest.FirstName
                wsSubmitOrder.LastName = objRequest.LastName
                wsSubmitOrder.ServiceAddressPhone = objRequest.ServiceAddressPhone
                wsSubmitOrder.ContactPhone = objRequest.ContactPhone
                wsSubmitOrder.Email = objRequest.Email
                wsSubmitOrder.ContactInstructions = objRequest.ContactInstructions
                wsSubmitOrder.CreditCard = WELRAVIO_creditCard
                wsSubmitOrder.ShippingAddress = WELRAVIO_shippingAddress
                wsSubmitOrder.AdditionalInfo = objRequest.AdditionalInfo
                wsSubmitOrder.TrackingID = CID
                wsSubmitOrder.MSOID = MSOID
                wsSubmitOrder.AddressID = AID
                wsSubmitOrder.Resend = Resend
                ' Hardware is converted by a helper before being attached.
                wsSubmitOrder.CustomerHardware = ConvertCustomerHardware(objRequest.CustomerHardware)

                ' 5. make soap call
                wsResponse = _wsSubmitOrder.SubmitOrder(wsSubmitOrder)


                ' 6. check for soap faults.

                If wsResponse Is Nothing Then
                    If objResponse Is Nothing Then _
                        objResponse = New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOSubmitOrderResponse

                    ' A null reply gets the invalid-response code and a fixed message, and nothing
                    ' from the request is echoed back.
                    FormatWELRAVIOCommonResponse(objResponse, Constant.EXCEPTION_INVALID_RESPONSE_SUBMITORDER_CODE, "No Response Received from SubmitOrder call")
                    Return objResponse
                End If


                ' 7. load the response ojects 
                If wsResponse.Confirmation IsNot Nothing Then WELRAVIO_confirmations = wsResponse.Confirmation
                ' The reply's tracking and MSO IDs replace the request values unconditionally; the
                ' address ID only when the reply supplies one.
                CID = wsResponse.TrackingID
                MSOID = wsResponse.MSOID
                If wsResponse.AddressID IsNot Nothing Then AID = wsResponse.AddressID

                ' 8. validate the save message
                If String.Compare(wsResponse.SubmitOrderResult.Value, "SUCCESS", StringComparison.OrdinalIgnoreCase) <> 0 Then
                    ' The result text is compared case-insensitively, so "Success" passes; any
                    ' other value returns the service's own code and text.
                    If objResponse Is Nothing Then _
                        objResponse = New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOSubmitOrderResponse

                    FormatWELRAVIOCommonResponse(objResponse, wsResponse.SubmitOrderResult.Code, wsResponse.SubmitOrderResult.Value)
                    Return objResponse
                End If
                ' A successful result with no confirmation array still counts as a failure and
                ' goes to the no-result branch below.
                If WELRAVIO_confirmations IsNot Nothing Then
                    For Each confirm As WSG2B.ConfirmationType In WELRAVIO_confirmations
                        If confirm.InstallWindow IsNot Nothing Then
                            ' A fresh list per confirmation prevents windows of one confirmation
                            ' from appearing in another; confirmations without windows get an
                            ' empty list, not Nothing.
                            WELRAVIO_installWindows = New List(Of DraviVio.CommonEntities.Library.EntityWELRAVIOServices.InstallWindowType)
                            For Each iw As WSG2B.InstallWindowType In confirm.InstallWindow
                                ' Each SOAP window is copied field by field: ID, date, start time
                                ' and end time.
                                WELRAVIO_installWindows.Add(New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.InstallWindowType(iw.InstallWindowID, iw.Date, iw.StartTime, iw.EndTime))
                            Next
                        Else
                            WELRAVIO_installWindows = New List(Of DraviVio.CommonEntities.Library.EntityWELRAVIOServices.InstallWindowType)
                        End If

                        WELRAVIO_confirmationTypes.Add(New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.ConfirmationType _
                                                  (WELRAVIO_installWindows, confirm.OfferID, confirm.OrderConfirmationID,
                                                    confirm.FollowUpMessage, confirm.ServiceLineID))
                    Next


                    ' Eligibility from the reply takes precedence; the conversion runs only when
                    ' the reply includes it.
                    If wsResponse.Eligibility IsNot Nothing Then WELRAVIO_eligibility = ConvertEligibility(wsResponse.Eligibility)

                    ' When the "G2BV41_DummyData" application setting equals "T" and the reply had
                    ' no eligibility, fixed placeholder eligibility is attached so downstream code
                    ' always sees a value.
                    If System.Web.HttpContext.Current.Application("G2BV41_DummyData") IsNot Nothing AndAlso _
                        System.Web.HttpContext.Current.Application("G2BV41_DummyData").Equals("T") Then
                        If WELRAVIO_eligibility Is Nothing Then WELRAVIO_eligibility = New _
                            DraviVio.CommonEntities.Library.EntityWELRAVIOServices. _
                            EligibilityType("TestAcct", 1, True, New Decimal(10), True, "GoodCredit")
                    End If

                    ' Built from the reply-side IDs set earlier and the confirmation list,
                    ' replacing any response object created before.
                    objResponse = New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOSubmitOrderResponse( _
                        CID, MSOID, AID, WELRAVIO_confirmationTypes)

                    objResponse.Results = _
                    New DraviVio.CommonEntities.Library.EntityWELRAVIOServices. _
                        Result(wsResponse.SubmitOrderResult.Code, wsResponse.SubmitOrderResult.Value)

                    objResponse.Eligibility = WELRAVIO_eligibility

                    ' The raw result code is stored both in Results and here.
                    objResponse.WS_ResponseCode = wsResponse.SubmitOrderResult.Code
                Else
                    ' Reached on SUCCESS with no confirmations; the no-result code signals that
                    ' the order outcome cannot be shown.
                    If objResponse Is Nothing Then _
                        objResponse = New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOSubmitOrderResponse
                    FormatWELRAVIOCommonResponse(objResponse, Constant.EXCEPTION_NO_RESULT_SUBMITORDER_CODE, "No Confirmation Received from SubmitOrder call")
                    Return objResponse
                End If
            Else
                ' The request was not a WELRAVIOSubmitOrderRequest, so no SOAP call is made.
                If objResponse Is Nothing Then _
                    objResponse = New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOSubmitOrderResponse
                FormatWELRAVIOCommonResponse(objResponse, Constant.EXCEPTION_INVALID_Request_SUBMITORDER_CODE, "Submit Order received invalid Input Request object")
            End If

            ' Reached from the successful branch and from the invalid-request branch.
            Return objResponse

        Catch ex As System.Web.Services.Protocols.SoapException
            ' The message joins the fault detail text and the exception message; the friendly
            ' message is looked up with the invalid-response code and the detail element name plus
            ' text.
            If objResponse Is Nothing Then objResponse = _
                New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOSubmitOrderResponse
            objResponse.Exception = True
            objResponse.ExceptionMessage = ex.Detail.InnerText + " " + ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
            objResponse.DraviVio_Friendly_Messages = GetFriendlyMessage(Constant.EXCEPTION_INVALID_RESPONSE_SUBMITORDER_CODE, ex.Detail.Name + " " + ex.Detail.InnerText)
            Return objResponse

        Catch ex As Exception
            ' Catches everything else, including missing configuration, unreadable certificate
            ' files and transport errors, using the no-result code for the friendly message.
            If objResponse Is Nothing Then objResponse = _
                New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOSubmitOrderResponse
            objResponse.Exception = True
            objResponse.ExceptionMessage = ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
            objResponse.DraviVio_Friendly_Messages = GetFriendlyMessage(Constant.EXCEPTION_NO_RESULT_SUBMITORDER_CODE, ex.Message)
            Return objResponse

        End Try

    End Function

    ''' <summary>
    ''' Maps a WELRAVIOCancelOrderRequest onto a WSG2B.CancelOrder, sends it, and on success returns
    ''' a response holding the reply's tracking, MSO and address IDs and a ConfirmationCancelType. A
    ''' request of another type, a null reply, a non-SUCCESS result or a missing cancel confirmation
    ''' return a response filled by FormatWELRAVIOCommonResponse; exceptions fill the exception
    ''' fields in the same way as SubmitOrder.
    ''' </summary>
    Public Overrides Function CancelOrder(ByVal pobjRequest As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults
        Dim objRequest As DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOCancelOrderRequest
        Dim objResponse As DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOCancelOrderResponse = Nothing
        Dim wsCancelOrder As New WSG2B.CancelOrder()

        Dim WELRAVIO_cancelConformation As WSG2B.CancelOrderConfirmationType = Nothing


        Dim WELRAVIO_confirmCancel As DraviVio.CommonEntities.Library.EntityWELRAVIOServices.ConfirmationCancelType
        Dim wsResponse As New WSG2B.CancelOrderResponse

        Try
            objRequest = TryCast(pobjRequest, DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOCancelOrderRequest)

            If objRequest IsNot Nothing Then
                Dim CID As Integer = objRequest.TrackingID
                Dim MSOID As Integer = objRequest.MSOID
                Dim AID As String = objRequest.AddressID
                Dim OCID As String = objRequest.OrderConfirmationID
                Dim CRC As WSG2B.CancellationReasonEnum

                ' Numeric reason codes map to the service enum out of order: 0 ChangedMind, 1
                ' EntryError, 2 ReturnedEquipment, 3 SalesError, 4 InstallWindows. Any other
                ' number, such as 7, falls back to ChangedMind.
                Select Case objRequest.ReasonCode
                    Case 0
                        CRC = WSG2B.CancellationReasonEnum.ChangedMind
                    Case 1
                        CRC = WSG2B.CancellationReasonEnum.EntryError
                    Case 4
                        CRC = WSG2B.CancellationReasonEnum.InstallWindows
                    Case 2
                        CRC = WSG2B.CancellationReasonEnum.ReturnedEquipment
                    Case 3
                        CRC = WSG2B.CancellationReasonEnum.SalesError
                    Case Else
                        CRC = WSG2B.CancellationReasonEnum.ChangedMind
                End Select
                Dim AOID As String = objRequest.AffiliateOrderID

                Dim objContext As System.Web.HttpContext = System.Web.HttpContext.Current

                Dim TempUri As Uri
                ' Built per call from the cancel-specific settings, which are separate keys from
                ' the submit settings; the client certificate path is shared by both.
                _wsCancelOrder = New WSG2B.G2BV41()

                TempUri = New Uri(TryCast(objContext.Application("RALMETEC_CANCELORDERWEBSERVICE.URL"), String))
                _wsCancelOrder.Url = TempUri.ToString()

                ' A missing setting converts to False, leaving the proxy without credentials.
                Dim blnauthenticate As Boolean = Convert.ToBoolean _
                 (objContext.Application("RALMETEC_CANCELORDERWEBSERVICE.AUTHENTICATIONREQUIRED"))

                If blnauthenticate Then
                    Dim auth As New Net.NetworkCredential(TryCast(objContext.Application _
                            ("RALMETEC_CANCELORDERWEBSERVICE.USER"), _
                            String), TryCast(objContext.Application("RALMETEC_CANCELORDERWEBSERVICE.PASSWORD"), String))

                    ' Returns the same NetworkCredential, so the configured user and password are
                    ' sent.
                    Dim mycredentials As Net.ICredentials = auth.GetCredential(TempUri, "Basic")

                    _wsCancelOrder.Credentials = mycredentials

                End If

                ' Load certificate from cert file
                If objContext.Application("WELRAVIO4_1_CERTIFICATE_FILE_PATH") IsNot Nothing Then
                    ' Blank paths are skipped; a non-blank path that cannot be read throws into
                    ' the general Catch.
                    If objContext.Application("WELRAVIO4_1_CERTIFICATE_FILE_PATH").ToString().Trim() <> "" Then
                        _wsCancelOrder.ClientCertificates.Add(System.Security.Cryptography.X509Certificates.X509Certificate.CreateFromCertFile( _
                        CType(objContext.Application("WELRAVIO4_1_CERTIFICATE_FILE_PATH"), [String])))
                    End If
                End If

                ' Replaces the instance created at declaration; only this one is sent.
                wsCancelOrder = New WSG2B.CancelOrder

                wsCancelOrder.TrackingID = CID
                wsCancelOrder.MSOID = MSOID
                wsCancelOrder.OrderConfirmationID = OCID
                wsCancelOrder.ReasonCode = CRC
                wsCancelOrder.AffiliateOrderID = AOID

                wsCancelOrder.AddressID = AID

                ' 5. make soap call
                wsResponse = _wsCancelOrder.CancelOrder(wsCancelOrder)


                ' 6. check for soap faults.

                If wsResponse Is Nothing Then
                    ' A null reply gets the no-result code, which is also used later when the
                    ' cancel confirmation is missing.
                    If objResponse Is Nothing Then objResponse = _
                        New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOCancelOrderResponse

                    FormatWELRAVIOCommonResponse(objResponse, Constant.EXCEPTION_NO_RESULT_CANCELORDER_CODE, "No Response Received from CancelOrder call")
                    Return objResponse
                End If

                ' 7. load the response ojects 

                CID = wsResponse.TrackingID
                ' Reply values replace the request values; the address ID only when the reply
                ' includes one.
                MSOID = wsResponse.MSOID
                If wsResponse.AddressID IsNot Nothing Then AID = wsResponse.AddressID

                ' Stays Nothing when the reply lacks a confirmation, which selects the failure
                ' branch after the result check.
                If wsResponse.CancelOrderConfirmation IsNot Nothing Then WELRAVIO_cancelConformation = wsResponse.CancelOrderConfirmation

                ' 8. validate the save message
                If String.Compare(wsResponse.CancelOrderResult.Value, "SUCCESS", StringComparison.OrdinalIgnoreCase) <> 0 Then
                    ' Non-SUCCESS results, compared without regard to case, return the service's
                    ' own code and text.
                    If objResponse Is Nothing Then objResponse = _
                        New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOCancelOrderResponse

                    FormatWELRAVIOCommonResponse(objResponse, wsResponse.CancelOrderResult.Code, wsResponse.CancelOrderResult.Value)
                    Return objResponse
                End If

                If WELRAVIO_cancelConformation IsNot Nothing Then
                    ' Only the confirmation ID and follow-up message are carried into the library
                    ' type.
                    WELRAVIO_confirmCancel = New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.ConfirmationCancelType()
                    WELRAVIO_confirmCancel.CancelOrderConfirmationID = WELRAVIO_cancelConformation.CancelOrderConfirmationID
                    WELRAVIO_confirmCancel.FollowUpMessage = WELRAVIO_cancelConformation.FollowUpMessage

                    ' Built from the reply-side IDs, not the request values.
                    objResponse = New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOCancelOrderResponse(CID, _
                    MSOID, AID, WELRAVIO_confirmCancel)

                Else
                    ' A SUCCESS result without a cancel confirmation returns the same code and
                    ' message as a null reply.
                    If objResponse Is Nothing Then _
                        objResponse = New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOCancelOrderResponse


                    FormatWELRAVIOCommonResponse(objResponse, Constant.EXCEPTION_NO_RESULT_CANCELORDER_CODE, "No Response Received from CancelOrder call")
                    Return objResponse

                End If
                Return objResponse
            Else
                ' Reached when the request is not a WELRAVIOCancelOrderRequest; no SOAP call is
                ' made.
                If objResponse Is Nothing Then _
                    objResponse = New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOCancelOrderResponse
                FormatWELRAVIOCommonResponse(objResponse, Constant.EXCEPTION_INVALID_Request_CANCELORDER_CODE, "Cancel Order received invalid Input Request")
                Return objResponse
            End If

        Catch ex As System.Web.Services.Protocols.SoapException

            ' SOAP faults combine the detail text with the exception message and look up the
            ' friendly message with the invalid-response code.
            If objResponse Is Nothing Then objResponse = New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOCancelOrderResponse
            objResponse.Exception = True
            objResponse.ExceptionMessage = ex.Detail.InnerText + " " + ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
            objResponse.DraviVio_Friendly_Messages = GetFriendlyMessage(Constant.EXCEPTION_INVALID_RESPONSE_CANCELORDER_CODE, ex.Detail.Name + " " + ex.Detail.InnerText)
            Return objResponse

        Catch ex As Exception

            ' Any other exception, including a bad URL setting or certificate file, is reported
            ' with the no-result code.
            If objResponse Is Nothing Then objResponse = New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOCancelOrderResponse
            objResponse.Exception = True
            objResponse.ExceptionMessage = ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
            objResponse.DraviVio_Friendly_Messages = GetFriendlyMessage(Constant.EXCEPTION_NO_RESULT_CANCELORDER_CODE, ex.Message)
            Return objResponse

        End Try

    End Function


#End Region

End Class
#End Region
