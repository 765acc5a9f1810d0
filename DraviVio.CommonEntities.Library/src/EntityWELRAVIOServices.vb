' Defines the request and response classes for the WELRAVIO service calls, grouped by region:
' submit order, cancel order, query offers, resubmit, schedule install and authenticate, plus the
' order, offer-extension, discount and confirmation types they carry. The request classes inherit
' ProviderRequests and implement IProviderParameters; the response classes inherit ProviderResults
' and implement IProviderResults. Identifiers such as TrackingID, MSOID and AddressID recur across
' requests and responses, and many are read-only, so they can only be set through constructors.
' Several ToString overrides use reflection to print every primitive or String property, then
' append nested collections through their own ToString, producing one HTML dump.
Imports DraviVio.CommonEntities.Library.Enumerations

Partial Public Class EntityWELRAVIOServices
    '// this is the base results class which 
    '// all WELRAVIO service *response* classes should inherit from.
    <Serializable()> _
    Public Class WELRAVIOCommonResponse
        Inherits ProviderResults
        Implements IProviderResults
    End Class
    '// ** B2G24 Service


#Region "B2G32 Service"
    ''' <summary>
    ''' Order submission request: customer details, card, shipping address and identifiers are fixed
    ''' by the constructor, while Discount and CustomerHardware are the only properties that can be
    ''' set afterward.
    ''' </summary>
    <Serializable()> _
    <DebuggerDisplay("WELRAVIOSubmitOrderRequest: {m_offerOrder.Count} Orders, Tracking ID {m_trackingID} ")> _
    Public Class WELRAVIOSubmitOrderRequest
        Inherits ProviderRequests
        Implements IProviderParameters
        ''' <summary>
        ''' Builds the dump in two passes: reflection prints every public property whose type is
        ''' primitive or String, then the shipping address, offer orders, discounts and customer
        ''' hardware are appended through their own ToString.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(1000)
            ' The heading is appended before the Try, so even a failure on the first property
            ' still returns at least this line.
            sb.Append("<BR/><hr><B>WELRAVIOSubmitOrderRequest</B><BR/>")

            Try
                Dim objType As Type = Me.GetType()
                Dim objInfo As System.Reflection.PropertyInfo
                ' GetProperties returns the public instance properties, including those inherited
                ' from ProviderRequests, in no guaranteed order.
                Dim objProps() As System.Reflection.PropertyInfo = objType.GetProperties()
                Dim prop As System.Reflection.PropertyInfo
                For Each prop In objProps
                    objInfo = Me.GetType().GetProperty(prop.Name)
                    ' IsPrimitive covers Integer and Boolean but not Decimal, Date or list types,
                    ' so TrackingID, MSOID, Resend and IsMoving print alongside the String
                    ' properties while collections are left to the later sections.
                    If (objInfo.PropertyType.IsPrimitive OrElse objInfo.PropertyType.Name = "String") AndAlso objInfo.PropertyType.ToString.IndexOf("Dictionary") = -1 Then ' Only Display Primitives:
                        ' Each line reads like "TrackingID (Int32) : 42"; a Nothing String value
                        ' concatenates as empty.
                        sb.Append("<BR/>&nbsp;&nbsp;&nbsp;" & prop.Name & " (<i>" & objInfo.PropertyType.Name & "</i>) : " & objInfo.GetValue(Me, Nothing))
                    End If
                Next

                ' The shipping address appears only when set.
                If Not (Me.m_shippingAddress Is Nothing) Then
                    sb.Append("<BR/>Shipping Address: " & Me.m_shippingAddress.ToString)
                End If
                sb.Append("<BR/><B>OfferOrders</B>")

                If Not Me.m_offerOrder Is Nothing Then
                    ' Each offer order renders through OfferOrderTypeWELRAVIOOrder.ToString,
                    ' customizations included.
                    For Each OfferOrderWELRAVIOOrder In Me.m_offerOrder
                        sb.Append("<BR>" & OfferOrderWELRAVIOOrder.ToString)
                    Next
                End If


                sb.Append("<BR/><B>DiscountTypeOrders</B>")

                If Not Me.m_discount Is Nothing Then
                    ' DiscountTypeOrder has no ToString override, so each entry prints as its
                    ' type name,
                    ' DraviVio.CommonEntities.Library.EntityWELRAVIOServices+DiscountTypeOrder,
                    ' rather than its discount ID.
                    For Each od As DiscountTypeOrder In Me.m_discount
                        sb.Append("<BR>" & od.ToString)
                    Next
                End If


                sb.Append("<BR/><B>Customer Hardware</B>")

                If Not Me.m_CustomerHardware Is Nothing Then
                    ' Each hardware entry renders through CustomerHardwareType.ToString with its
                    ' category, MAC address and serial number.
                    For Each objHardware In Me.m_CustomerHardware
                        sb.Append("<BR>" & objHardware.ToString)
                    Next
                End If


                sb.Append("<br><hr>")

                Return sb.ToString

            Catch ex As Exception
                ' Failures are traced to debug output and the partial dump returned, so a failure
                ' inside the Try does not reach the caller.
                Debug.WriteLine(ex.ToString())
                Return sb.ToString
            End Try

        End Function

        ''' <summary>
        ''' Set only by the constructor; the getter hands back the same list object, so callers can
        ''' still add or remove orders in it.
        ''' </summary>
        Private m_offerOrder As List(Of OfferOrderTypeWELRAVIOOrder)
        ReadOnly Property OfferOrder() As List(Of OfferOrderTypeWELRAVIOOrder)
            Get
                Return Me.m_offerOrder
            End Get
        End Property

        ' REF: 32
        Private m_discount As List(Of DiscountTypeOrder)
        ''' <summary>
        ''' Settable after construction, unlike most properties of this request.
        ''' </summary>
        Property Discount() As List(Of DiscountTypeOrder)
            Get
                Return m_discount
            End Get
            Set(ByVal Value As List(Of DiscountTypeOrder))
                Me.m_discount = Value
            End Set
        End Property
        ''' <summary>
        ''' Customer details from here to IsMoving are read-only and fixed by the constructor.
        ''' </summary>
        Private m_firstName As String
        ReadOnly Property FirstName() As String
            Get
                Return Me.m_firstName
            End Get
        End Property
        Private m_lastName As String
        ReadOnly Property LastName() As String
            Get
                Return Me.m_lastName
            End Get
        End Property
        Private m_serviceAddressPhone As String
        ReadOnly Property ServiceAddressPhone() As String
            Get
                Return Me.m_serviceAddressPhone
            End Get
        End Property
        Private m_contactPhone As String
        ReadOnly Property ContactPhone() As String
            Get
                Return Me.m_contactPhone
            End Get
        End Property
        Private m_email As String
        ReadOnly Property Email() As String
            Get
                Return Me.m_email
            End Get
        End Property
        Private m_contactInstructions As String
        ReadOnly Property ContactInstructions() As String
            Get
                Return Me.m_contactInstructions
            End Get
        End Property
        ''' <summary>
        ''' Card details for the order; CreditCardType is neither primitive nor String, so the
        ''' reflection pass does not print it.
        ''' </summary>
        Private m_creditCard As CreditCardType
        ReadOnly Property CreditCard() As CreditCardType
            Get
                Return Me.m_creditCard
            End Get
        End Property
        Private m_shippingAddress As DraviVio.CommonEntities.Library.Address
        ReadOnly Property ShippingAddress() As DraviVio.CommonEntities.Library.Address
            Get
                Return Me.m_shippingAddress
            End Get
        End Property
        Private m_additionalInfo As String
        ReadOnly Property AdditionalInfo() As String
            Get
                Return Me.m_additionalInfo
            End Get
        End Property
        ''' <summary>
        ''' Integer identifiers print in the reflection pass because Integer is primitive.
        ''' </summary>
        Private m_trackingID As Integer
        ReadOnly Property TrackingID() As Integer
            Get
                Return Me.m_trackingID
            End Get
        End Property
        Private m_mSOID As Integer
        ReadOnly Property MSOID() As Integer
            Get
                Return Me.m_mSOID
            End Get
        End Property
        Private m_addressID As String
        ReadOnly Property AddressID() As String
            Get
                Return Me.m_addressID
            End Get
        End Property
        ''' <summary>
        ''' Resend is an Integer, not a Boolean; the shown code attaches no meaning to particular
        ''' values.
        ''' </summary>
        Private m_resend As Integer
        ReadOnly Property Resend() As Integer
            Get
                Return Me.m_resend
            End Get
        End Property
        Private m_isMoving As Boolean
        ReadOnly Property IsMoving() As Boolean
            Get
                Return Me.m_isMoving
            End Get
        End Property

        ' REF: 32
        Private m_CustomerHardware As List(Of CustomerHardwareType) ' was Optional
        ''' <summary>
        ''' Optional hardware list; it stays Nothing unless the constructor argument or the setter
        ''' supplies one.
        ''' </summary>
        Property CustomerHardware() As List(Of CustomerHardwareType)
            Get
                Return Me.m_CustomerHardware
            End Get
            Set(ByVal Value As List(Of CustomerHardwareType))
                Me.m_CustomerHardware = Value
            End Set
        End Property
        ''' <summary>
        ''' Stores the arguments as given; no list is copied or checked for Nothing.
        ''' </summary>
        Public Sub New(ByVal plstofferOrder As List(Of OfferOrderTypeWELRAVIOOrder), ByVal pstrfirstName As String, _
                       ByVal pstrlastName As String, ByVal pstrserviceAddressPhone As String, _
                       ByVal pstrcontactPhone As String, ByVal pstremail As String, ByVal pstrcontactInstructions As String, _
                       ByVal pcreditCard As CreditCardType, ByVal pshippingAddress As Address, _
                       ByVal pstradditionalInfo As String, ByVal pinttrackingID As Integer, _
                       ByVal pintmSOID As Integer, ByVal pstraddressID As String, ByVal pintresend As Integer, _
                       ByVal pblnisMoving As Boolean, ByVal pobjCustHardware As List(Of CustomerHardwareType))

            Me.m_offerOrder = plstofferOrder
            Me.m_discount = Discount
            Me.m_firstName = pstrfirstName
            Me.m_lastName = pstrlastName
            Me.m_serviceAddressPhone = pstrserviceAddressPhone
            Me.m_contactPhone = pstrcontactPhone
            Me.m_email = pstremail
            Me.m_contactInstructions = pstrcontactInstructions
            Me.m_creditCard = pcreditCard
            Me.m_shippingAddress = pshippingAddress
            Me.m_additionalInfo = pstradditionalInfo
            Me.m_trackingID = pinttrackingID
            Me.m_mSOID = pintmSOID
            Me.m_addressID = pstraddressID
            Me.m_resend = pintresend
            Me.m_isMoving = pblnisMoving
            Me.m_CustomerHardware = pobjCustHardware
        End Sub
    End Class

    ''' <summary>
    ''' Result of a submit order call: tracking data fixed by the constructor, plus settable
    ''' Results, Eligibility and web-service response code.
    ''' </summary>
    <Serializable()> _
    <DebuggerDisplay("WELRAVIOSubmitOrderResponse: {_confirmation.Count} Confirmations, Result code {_Results.Code} ")> _
    Public Class WELRAVIOSubmitOrderResponse
        Inherits ProviderResults
        Implements IProviderResults
        ''' <summary>
        ''' Has no Try block, unlike the request; it prints the identifiers, then Results and
        ''' Eligibility when set, then each confirmation followed by the br constant.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(1000)
            sb.Append("<h3>WELRAVIO Submit Order Response</h3><br/>")

            ' The Integer IDs concatenate as digits; a Nothing address ID prints as empty.
            sb.Append("Tracking ID: " & m_trackingID & br)
            sb.Append("MSO ID: " & m_mSOID & br)
            sb.Append("Address ID: " & m_addressID & br)
            ' WS_ResponseCode always prints, as 0 when never set.
            sb.Append("WS Response: " & m_WSResponseCode.ToString & br)
            If Not Me.m_Results Is Nothing Then
                sb.Append("Results: " & m_Results.ToString() & br)
            End If
            ' Eligibility renders through EligibilityType.ToString, which shows only the account
            ' number and billing cycle.
            If Not Me.m_Eligibility Is Nothing Then
                sb.Append("Eligibility: " & Me.m_Eligibility.ToString() & br)
            End If

            If Not Me.m_confirmation Is Nothing Then
                sb.Append("<B>Confirmations</B><br/>")
                ' Index loop over the list; each ConfirmationType prints its offer, confirmation
                ' ID, message and install windows.
                For ii As Integer = 0 To m_confirmation.Count - 1
                    sb.Append(m_confirmation(ii).ToString() & br)
                Next
            End If
            Return sb.ToString
        End Function

        ' REF: 32
        Private m_Results As Result
        Property Results() As Result
            Get
                Return Me.m_Results
            End Get
            Set(ByVal Value As Result)
                Me.m_Results = Value
            End Set
        End Property
        ' REF: 32
        Private m_Eligibility As EligibilityType
        Property Eligibility() As EligibilityType
            Get
                Return Me.m_Eligibility
            End Get
            Set(ByVal Value As EligibilityType)
                Me.m_Eligibility = Value
            End Set
        End Property
        ''' <summary>
        ''' Integer code from the web service call; settable, and 0 until assigned.
        ''' </summary>
        Private m_WSResponseCode As Integer
        Property WS_ResponseCode() As Integer
            Get
                Return Me.m_WSResponseCode
            End Get
            Set(ByVal Value As Integer)
                Me.m_WSResponseCode = Value
            End Set
        End Property

        Private m_trackingID As Integer
        ReadOnly Property TrackingID() As Integer
            Get
                Return Me.m_trackingID
            End Get
        End Property
        Private m_mSOID As Integer
        ReadOnly Property MSOID() As Integer
            Get
                Return Me.m_mSOID
            End Get
        End Property
        Private m_addressID As String
        ReadOnly Property AddressID() As String
            Get
                Return Me.m_addressID
            End Get
        End Property
        ''' <summary>
        ''' Read-only and filled only by a constructor; the parameterless form leaves it Nothing,
        ''' and ToString then skips the confirmations section.
        ''' </summary>
        Private m_confirmation As List(Of ConfirmationType)
        ReadOnly Property Confirmation() As List(Of ConfirmationType)
            Get
                Return Me.m_confirmation
            End Get
        End Property
        ''' <summary>
        ''' Line break used throughout this ToString; it is lowercase &lt;br/&gt; while most other
        ''' dumps use &lt;BR/&gt;.
        ''' </summary>
        Private Const br As String = "<br/>"
        ''' <summary>
        ''' Parameterless form leaves the IDs 0 and the address ID, confirmations, Results and
        ''' Eligibility Nothing.
        ''' </summary>
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Four-argument form sets the read-only identifiers and confirmations; Results and
        ''' Eligibility stay Nothing.
        ''' </summary>
        Public Sub New(ByVal trackingID As Integer, _
                       ByVal mSOID As Integer, _
                       ByVal addressID As String, _
                       ByVal confirmation As List(Of ConfirmationType))

            Me.m_trackingID = trackingID
            Me.m_mSOID = mSOID
            Me.m_addressID = addressID
            Me.m_confirmation = confirmation
        End Sub

        'NEW - Added to account for new paramenteres passed from F1 to Business Rules to Calling Applications
        Public Sub New(ByVal trackingID As Integer, _
                       ByVal mSOID As Integer, _
                       ByVal addressID As String, _
                       ByVal confirmation As List(Of ConfirmationType), _
                       ByVal pobjResult As Result, _
                       ByVal pobjElig As EligibilityType)

            ' Chains to the four-argument form, then adds the result and eligibility.
            Me.New(trackingID, mSOID, addressID, confirmation)
            Me.m_Results = pobjResult
            Me.m_Eligibility = pobjElig

        End Sub

    End Class

#End Region


#Region "Offer Order"
    '' offer order for Submit Order Service

    '<REF2 - AvailableOffersV41>
    <Serializable()> _
    <DebuggerDisplay("OfferOrderTypeWELRAVIOOrder: ID {offerIDField} {_customizationField.Count} Customizations")> _
    Public Class OfferOrderTypeWELRAVIOOrder
        ''' <summary>
        ''' Prints offer ID, affiliate order and line IDs and the install flag, then one line per
        ''' customization; Version is not printed.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(1000)
            sb.Append("<B>OfferOrderTypeWELRAVIOOrder</B><BR/>")
            sb.Append("OfferID : " & Me.m_offerIDField & "<BR/>")
            sb.Append("Affiliate Order ID : " & Me.m_affiliateOrderIDField & "<BR/>")
            sb.Append("Affiliate Line ID : " & Me.m_affiliateLineIDField & "<BR/>")
            sb.Append("Affiliate Install: " & Me.m_affiliateInstallField.ToString & "<BR/>")

            ' Each customization renders through CustomizationTypeOrder.ToString with its ID and
            ' items.
            For Each customizationTypeQOrder In Me.m_customizationField
                sb.Append("Customization: " & customizationTypeQOrder.ToString & "<BR/>")
            Next

            Return sb.ToString

        End Function

        '<REF3 - AvailableOffersV41>
        Private m_customizationField As List(Of CustomizationTypeOrder)
        Public Property Customization() As List(Of CustomizationTypeOrder)
            Get
                Return Me.m_customizationField
            End Get
            Set(ByVal value As List(Of CustomizationTypeOrder))
                Me.m_customizationField = value
            End Set
        End Property

        Private m_offerIDField As String
        Public Property OfferID() As String
            Get
                Return Me.m_offerIDField
            End Get
            Set(ByVal value As String)
                Me.m_offerIDField = value
            End Set
        End Property

        ''' <summary>
        ''' Decimal version; the constructor with arguments defaults it to 4.1 when omitted, while
        ''' the parameterless one leaves it 0.
        ''' </summary>
        Private m_versionField As Decimal
        Public Property Version() As Decimal
            Get
                Return Me.m_versionField
            End Get
            Set(ByVal value As Decimal)
                Me.m_versionField = value
            End Set
        End Property

        ''' <summary>
        ''' Affiliate order and line IDs are free-form strings, Nothing until set through their
        ''' properties.
        ''' </summary>
        Private m_affiliateOrderIDField As String
        Public Property AffiliateOrderID() As String
            Get
                Return Me.m_affiliateOrderIDField
            End Get
            Set(ByVal value As String)
                Me.m_affiliateOrderIDField = value
            End Set
        End Property

        Private m_affiliateLineIDField As String
        Public Property AffiliateLineID() As String
            Get
                Return Me.m_affiliateLineIDField
            End Get
            Set(ByVal value As String)
                Me.m_affiliateLineIDField = value
            End Set
        End Property

        ''' <summary>
        ''' Boolean with no unset state; both constructors leave it False.
        ''' </summary>
        Private m_affiliateInstallField As Boolean
        Public Property AffiliateInstall() As Boolean
            Get
                Return Me.m_affiliateInstallField
            End Get
            Set(ByVal value As Boolean)
                Me.m_affiliateInstallField = value
            End Set
        End Property

        '<REF4 - AvailableOffersV41>
        Sub New()
            ' Explicitly sets AffiliateInstall to False, which is already the Boolean default.
            Me.m_affiliateInstallField = False
        End Sub

        ''' <summary>
        ''' Stores customizations and offer ID in their fields and Version through its property; the
        ''' affiliate IDs stay Nothing. Calling New(list, "O1") gives Version 4.1.
        ''' </summary>
        Sub New(ByVal customization As List(Of CustomizationTypeOrder), ByVal offerID As String, Optional ByVal version As Decimal = 4.1D)
            Me.m_customizationField = customization
            Me.m_offerIDField = offerID
            Me.Version = version

        End Sub
    End Class


    '<REF5 - AvailableOffersV41>
    <Serializable()> _
    <DebuggerDisplay("CustomizationTypeOrder: ID={customizationIDField}, items={itemsField.ToString()}")> _
    Public Class CustomizationTypeOrder
        ''' <summary>
        ''' Items is Object, so the dump shows whatever that object's own ToString returns; a
        ''' SelectionTypeOrder would list its choice IDs, and a String prints as itself.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return "<B>Customization<B><BR/>" & _
                   "ID : " & Me.m_customizationIDField & _
                   "<BR/>" & "Items : " & Me.m_itemsField.ToString() & "<BR/>"
        End Function
        ''NOTE: This is an Injection Point for Customer Code

        '<REF6 - AvailableOffersV41>
        Private m_itemsField As Object
        ''' <summary>
        ''' Typed Object, so any value fits; nothing here checks what is stored.
        ''' </summary>
        Public Property Items() As Object
            Get
                Return Me.m_itemsField
            End Get
            Set(ByVal value As Object)
                Me.m_itemsField = value
            End Set
        End Property

        '<REF7 - AvailableOffersV41>
        Private m_customizationIDField As String
        ''' <summary>
        ''' Customization identifier, matched to nothing in the shown code.
        ''' </summary>
        Public Property CustomizationID() As String
            Get
                Return Me.m_customizationIDField
            End Get
            Set(ByVal value As String)
                Me.m_customizationIDField = value
            End Set
        End Property

        '<REF9 - AvailableOffersV41>
        Sub New(ByVal items As Object, ByVal customizationID As String)
            ' The only constructor; both values are stored directly, and there is no parameterless
            ' form.
            Me.m_itemsField = items
            Me.m_customizationIDField = customizationID
        End Sub
    End Class


    ''' <summary>
    ''' Selection for an order customization, holding chosen choice IDs as strings.
    ''' </summary>
    <Serializable()> _
    <DebuggerDisplay("SelectionTypeOrder: {choiceIDsField.Count} Choices")> _
    Public Class SelectionTypeOrder
        ''' <summary>
        ''' With ChoiceIDs "C1" and "C2" returns "SelectionTypeOrder&lt;BR/&gt;Choice ID:
        ''' C1&lt;BR/&gt;Choice ID: C2&lt;BR/&gt;".
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(1000)
            sb.Append("SelectionTypeOrder<BR/>")
            For Each s As String In m_choiceIDsField
                sb.Append("Choice ID: " & s & "<BR/>")
            Next

            Return sb.ToString
        End Function
        ''' <summary>
        ''' Choice IDs as strings, stored as the caller's list.
        ''' </summary>
        Private m_choiceIDsField As List(Of String)
        Public Property ChoiceIDs() As List(Of String)
            Get
                Return Me.m_choiceIDsField
            End Get
            Set(ByVal value As List(Of String))
                Me.m_choiceIDsField = value
            End Set
        End Property
        Sub New(ByVal choices As List(Of String))
            Me.m_choiceIDsField = choices
        End Sub
    End Class

    ''' <summary>
    ''' Discount chosen for an order, identified by its discount ID only.
    ''' </summary>
    <Serializable()> _
    <DebuggerDisplay("DiscountTypeOrder: ID={discountIDField}")> _
    Public Class DiscountTypeOrder
        ''' <summary>
        ''' The only member is the discount ID; with no constructor declared, the class gets an
        ''' implicit parameterless one and the ID starts as Nothing.
        ''' </summary>
        Private m_discountIDField As String
        Public Property DiscountID() As String
            Get
                Return Me.m_discountIDField
            End Get
            Set(ByVal value As String)
                Me.m_discountIDField = value
            End Set
        End Property
    End Class
#End Region


#Region "B2G34 Service "

    ''' <summary>
    ''' Cancel request: every value is read-only and set only by the six-argument constructor, so an
    ''' instance built with the parameterless constructor keeps defaults that cannot be changed
    ''' afterward.
    ''' </summary>
    <Serializable()> _
    Public Class WELRAVIOCancelOrderRequest
        Inherits ProviderRequests
        Implements IProviderParameters
        Private m_trackingID As Integer
        ReadOnly Property TrackingID() As Integer
            Get
                Return Me.m_trackingID
            End Get
        End Property
        Private m_mSOID As Integer
        ReadOnly Property MSOID() As Integer
            Get
                Return Me.m_mSOID
            End Get
        End Property
        Private m_addressID As String
        ReadOnly Property AddressID() As String
            Get
                Return Me.m_addressID
            End Get
        End Property
        Private m_orderConfirmationID As String
        ReadOnly Property OrderConfirmationID() As String
            Get
                Return Me.m_orderConfirmationID
            End Get
        End Property
        ''' <summary>
        ''' Reason as CancellationReasonEnumumeration; the parameterless constructor leaves
        ''' m_ChangedMind, the enum's 0.
        ''' </summary>
        Private m_reasonCode As CancellationReasonEnumumeration
        ReadOnly Property ReasonCode() As CancellationReasonEnumumeration
            Get
                Return Me.m_reasonCode
            End Get
        End Property
        Private m_affiliateOrderID As String
        ReadOnly Property AffiliateOrderID() As String
            Get
                Return Me.m_affiliateOrderID
            End Get
        End Property
        ''' <summary>
        ''' Parameterless form leaves the IDs 0 and the strings Nothing.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal trackingID As Integer, _
                       ByVal mSOID As Integer, _
                       ByVal addressID As String, _
                       ByVal orderConfirmationID As String, _
                       ByVal reasonCode As CancellationReasonEnumumeration, _
                       ByVal affiliateOrderID As String)

            ' Stores the six arguments as given.
            Me.m_trackingID = trackingID
            Me.m_mSOID = mSOID
            Me.m_addressID = addressID
            Me.m_orderConfirmationID = orderConfirmationID
            Me.m_reasonCode = reasonCode
            Me.m_affiliateOrderID = affiliateOrderID
        End Sub
    End Class


    ''' <summary>
    ''' Cancel response: identifiers and confirmation are read-only, while CancelOrderResults can
    ''' also be set afterward.
    ''' </summary>
    <Serializable()> _
    Public Class WELRAVIOCancelOrderResponse
        Inherits ProviderResults
        Implements IProviderResults

        ''' <summary>
        ''' Identifiers and confirmation set only by a constructor.
        ''' </summary>
        Private m_trackingID As Integer
        Private m_mSOID As Integer
        Private m_addressID As String
        Private m_cancelOrderConfirmation As ConfirmationCancelType

        ' REF: 34
        Private m_result As Result = New Result
        ''' <summary>
        ''' m_result starts as a new Result with code 0 and value Nothing, so CancelOrderResults is
        ''' not Nothing after the parameterless or four-argument constructor; only the five-argument
        ''' form or this setter can replace it, Nothing included.
        ''' </summary>
        Property CancelOrderResults() As Result
            Get
                Return Me.m_result
            End Get
            Set(ByVal Value As Result)
                Me.m_result = Value
            End Set
        End Property

        ReadOnly Property TrackingID() As Integer
            Get
                Return Me.m_trackingID
            End Get
        End Property
        ReadOnly Property MSOID() As Integer
            Get
                Return Me.m_mSOID
            End Get
        End Property
        ReadOnly Property AddressID() As String
            Get
                Return Me.m_addressID
            End Get
        End Property
        ReadOnly Property CancelOrderConfirmation() As ConfirmationCancelType
            Get
                Return Me.m_cancelOrderConfirmation
            End Get
        End Property
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Sets the read-only identifiers and confirmation; the initial Result stays in place.
        ''' </summary>
        Public Sub New(ByVal trackingID As Integer, _
                       ByVal mSOID As Integer, _
                       ByVal addressID As String, _
                       ByVal cancelOrderConfirmation As ConfirmationCancelType)
            Me.m_trackingID = trackingID
            Me.m_mSOID = mSOID
            Me.m_addressID = addressID
            Me.m_cancelOrderConfirmation = cancelOrderConfirmation
        End Sub

        ' New constructor for results and tracking information:
        Public Sub New(ByVal trackingID As Integer, _
                       ByVal mSOID As Integer, _
                       ByVal addressID As String, _
                       ByVal cancelOrderConfirmation As ConfirmationCancelType, _
                       ByVal pobjResult As Result)
            ' Chains to the four-argument form and then overwrites the initial Result with
            ' pobjResult.
            MyClass.New(trackingID, mSOID, addressID, cancelOrderConfirmation)
            Me.m_result = pobjResult
        End Sub

    End Class

    ''' <summary>
    ''' Confirmation of a cancel: confirmation ID and follow-up message.
    ''' </summary>
    <Serializable()> _
    <DebuggerDisplay("Confirmation Cancel: ID {CancelOrderConfirmationID}, Message {FollowUpMessage}")> _
    Public Class ConfirmationCancelType
        ''' <summary>
        ''' No constructor, so instances start with both strings Nothing and are filled through the
        ''' setters.
        ''' </summary>
        Private m_cancelOrderConfirmationIDField As String
        Public Property CancelOrderConfirmationID() As String
            Get
                Return m_cancelOrderConfirmationIDField
            End Get
            Set(ByVal Value As String)
                m_cancelOrderConfirmationIDField = Value
            End Set
        End Property
        Private m_followUpMessageField As String
        Public Property FollowUpMessage() As String
            Get
                Return Me.m_followUpMessageField
            End Get
            Set(ByVal Value As String)
                Me.m_followUpMessageField = Value
            End Set
        End Property
    End Class

#End Region

#Region "B2G30 Service"

    ''' <summary>
    ''' Query offers request: address, lines of business and affiliate come from the constructor;
    ''' every other value is set through properties afterward.
    ''' </summary>
    <Serializable()> _
    <DebuggerDisplay("WELRAVIOQueryOffersRequest: {_addr}, Affiliate {_affliateID} ")> _
    Public Class WELRAVIOQueryOffersRequest
        Inherits ProviderRequests
        Implements IProviderParameters
        ''' <summary>
        ''' Prints affiliate, address, billing station, FTA, KMA and region, then each requested
        ''' line of business, the new customer when set, and finally promotion code and number to
        ''' port.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(500)
            Try
                sb.Append("<BR/><B>WELRAVIOQueryOffersRequest</B>")
                sb.Append("<BR/>Affilliate: " & Me.AffliateID.ToString)
                ' Joins the parts of the library Address object; Zip and Zip4 are concatenated
                ' with no separator, so "12345" and "6789" print as "123456789".
                sb.Append("<BR/>Address: " & Me.Address.Street1 & "," & Me.Address.Street2 & ", " & Me.Address.City & ", " & Me.Address.State & "  " & Me.Address.Zip & Me.Address.Zip4)
                sb.Append("<BR/>Billing Station: " & Me.BillingStationID.ToString)
                sb.Append("<BR/>FTA: " & Me.FTA.ToString)
                sb.Append("<BR/>KMA: " & Me.KMAID.ToString)
                sb.Append("<BR/>Region ID: " & Me.RegionID.ToString)

                ' A Nothing list of lines of business adds no LOB lines.
                If Not Me.requestLOB Is Nothing Then
                    For ii As Integer = 0 To Me.requestLOB.Count - 1
                        ' Each ServiceType value prints by member name after the cast to
                        ' System.Enum.
                        sb.Append("<BR/>LOB " & CType(Me.requestLOB(ii), System.Enum).ToString)
                    Next
                End If

                If Not Me.m_newCustomerField Is Nothing Then
                    ' NewCustomerType.ToString supplies its own <BR/> and move date label.
                    sb.Append("<BR/>New Customer " & Me.m_newCustomerField.ToString)
                End If

                ' PromotionCode is a Dictionary, and DefaultString calls its ToString, which for
                ' Dictionary gives the type name rather than the key/value pairs.
                sb.Append("<BR/>Promotion Code " & EntityWELRAVIOServices.Utility.DefaultString(Me.m_promotionCodeField) & "<BR/>Number To Port " & EntityWELRAVIOServices.Utility.DefaultString(Me.m_numberToPortField) & "<BR/><HR><BR/>")
                Return sb.ToString

            Catch ex As Exception
                ' A failure returns the text built so far, with no debug trace.
                Return sb.ToString
            End Try

        End Function
        ''' <summary>
        ''' Optional new-customer details; they stay Nothing unless set.
        ''' </summary>
        Private m_newCustomerField As NewCustomerType
        Public Property NewCustomer() As NewCustomerType
            Get
                Return Me.m_newCustomerField
            End Get
            Set(Value As NewCustomerType)
                Me.m_newCustomerField = Value
            End Set
        End Property

        ''' <summary>
        ''' Keyed strings, Nothing until assigned; nothing in the shown code adds to them.
        ''' </summary>
        Private m_promotionCodeField As Dictionary(Of String, String)
        ''<summary>
        ''   Affiliate provided promotional code. optional.
        ''</summary>
        Public Property PromotionCode() As Dictionary(Of String, String)
            Get
                Return Me.m_promotionCodeField
            End Get
            Set(Value As Dictionary(Of String, String))
                Me.m_promotionCodeField = Value
            End Set
        End Property

        ''' <summary>
        ''' Free-form phone number string, Nothing until set.
        ''' </summary>
        Private m_numberToPortField As String
        ' <summary>
        '    Phone number to port if customer wants to port their existing number.
        '    only applicable when voice service included. optional.
        '</summary>
        Public Property NumberToPort() As String
            Get
                Return Me.m_numberToPortField
            End Get
            Set(Value As String)
                Me.m_numberToPortField = Value
            End Set
        End Property


        ''' <summary>
        ''' Service address for the query; ToString reads its street, city, state and zip members.
        ''' </summary>
        Private m_addr As DraviVio.CommonEntities.Library.Address
        Public Property Address() As DraviVio.CommonEntities.Library.Address
            Get
                Return Me.m_addr
            End Get
            Set(ByVal value As DraviVio.CommonEntities.Library.Address)
                Me.m_addr = value
            End Set
        End Property

        ''' <summary>
        ''' Requested lines of business as Enumerations.ServiceType values, kept as the caller's
        ''' list.
        ''' </summary>
        Private m_requestLOB As List(Of Enumerations.ServiceType)
        Public Property requestLOB() As List(Of Enumerations.ServiceType)
            Get
                Return Me.m_requestLOB
            End Get
            Set(ByVal value As List(Of Enumerations.ServiceType))
                Me.m_requestLOB = value
            End Set
        End Property

        Private m_affliateID As Integer
        Public Property AffliateID() As Integer
            Get
                Return Me.m_affliateID
            End Get
            Set(ByVal value As Integer)
                Me.m_affliateID = value
            End Set
        End Property

        ''' <summary>
        ''' RegionID, KMAID and BillingStationID default to 0 and FTA to Nothing, since the
        ''' constructor does not set them.
        ''' </summary>
        Private m_region As Integer
        Public Property RegionID() As Integer
            Get
                Return Me.m_region
            End Get
            Set(ByVal value As Integer)
                Me.m_region = value
            End Set
        End Property

        Private m_kma As Integer
        Public Property KMAID() As Integer
            Get
                Return Me.m_kma
            End Get
            Set(ByVal value As Integer)
                Me.m_kma = value
            End Set
        End Property

        Private m_billing As Integer
        Public Property BillingStationID() As Integer
            Get
                Return Me.m_billing
            End Get
            Set(ByVal value As Integer)
                Me.m_billing = value
            End Set
        End Property

        ''' <summary>
        ''' FTA is a String while the other routing values are Integers.
        ''' </summary>
        Private m_fta As String
        Public Property FTA() As String
            Get
                Return Me.m_fta
            End Get
            Set(ByVal value As String)
                Me.m_fta = value
            End Set
        End Property

        ''' <summary>
        ''' The only constructor; there is no parameterless form.
        ''' </summary>
        Public Sub New(ByVal inAddress As DraviVio.CommonEntities.Library.Address, _
                       ByVal requestLOB As List(Of Enumerations.ServiceType), _
                       ByVal affliateID As Integer)
            Me.m_addr = inAddress
            Me.m_requestLOB = requestLOB
            Me.m_affliateID = affliateID
        End Sub
    End Class

    ''' <summary>
    ''' Query offers response: catalogue, rules, tracking, MSO ID and address suggestions are
    ''' read-only from the constructor; Results, Discount and CustomerAuthFieldDefinition can also
    ''' be set later.
    ''' </summary>
    <Serializable()> _
    <DebuggerDisplay("WELRAVIOQueryOffersResponse: {DisplayFunc}")> _
    Public Class WELRAVIOQueryOffersResponse
        Inherits ProviderResults
        Implements IProviderResults
        ''' <summary>
        ''' Feeds the DebuggerDisplay: when the inherited Exception flag is set it shows
        ''' ExceptionMessage, otherwise the result text plus bundle and service-plan counts from the
        ''' ProductCatalog.
        ''' </summary>
        Public ReadOnly Property DisplayFunc() As String
            Get
                If Me.Exception Then
                    Return "Exception: " & ExceptionMessage
                End If
                ' Reads m_results and the catalogue's Bundles and ServicePlans, so it needs all
                ' three set; a result of code 0 and "OK" with 3 bundles and 5 plans gives "Code :
                ' 0 Value: OK, 3 Bundles, 5 Service Plans.".
                Return m_results.ToString & ", " & Me.m_productCatalog.Bundles.Count & " Bundles, " & Me.m_productCatalog.ServicePlans.Count & " Service Plans."
            End Get
        End Property

        ''' <summary>
        ''' Catalogue, tracking ID, address suggestions, MSO ID and rules are set only by a
        ''' constructor.
        ''' </summary>
        Private m_productCatalog As ProductCatalog
        Private m_trackingID As Integer
        Private m_addressSuggestion() As USAddressSuggestionType
        Private m_mSOID As Integer
        Private m_rules As Rules

        ''' <summary>
        ''' Result of the query, settable after construction.
        ''' </summary>
        Private m_results As Result
        Property Results() As Result
            Get
                Return Me.m_results
            End Get
            Set(ByVal Value As Result)
                Me.m_results = Value
            End Set
        End Property

        ''' <summary>
        ''' Discounts returned with the offers, settable after construction.
        ''' </summary>
        Private m_discount As List(Of DiscountTypeQueryOffers)
        Property Discount() As List(Of DiscountTypeQueryOffers)
            Get
                Return Me.m_discount
            End Get
            Set(Value As List(Of DiscountTypeQueryOffers))
                Me.m_discount = Value
            End Set
        End Property

        Private m_customerAuthFieldDefinition As CustomerAuthFieldDefinitionType
        Property CustomerAuthFieldDefinition() As CustomerAuthFieldDefinitionType
            Get
                Return Me.m_customerAuthFieldDefinition
            End Get
            Set(Value As CustomerAuthFieldDefinitionType)
                Me.m_customerAuthFieldDefinition = Value
            End Set
        End Property

        ReadOnly Property ProductCatalog() As ProductCatalog
            Get
                Return Me.m_productCatalog
            End Get
        End Property
        ReadOnly Property TrackingID() As Integer
            Get
                Return Me.m_trackingID
            End Get
        End Property
        ReadOnly Property AddressSuggestion() As USAddressSuggestionType()
            Get
                Return Me.m_addressSuggestion
            End Get
        End Property
        ReadOnly Property MSOID() As Integer
            Get
                Return Me.m_mSOID
            End Get
        End Property

        ''' <summary>
        ''' Five-argument form; Results, CustomerAuthFieldDefinition and Discount stay Nothing.
        ''' </summary>
        Public Sub New(ByVal productCatalog As ProductCatalog, _
                       ByVal trackingID As Integer, _
                       ByVal msoID As Integer, _
                       ByVal addressSuggestion() As USAddressSuggestionType, _
                       ByVal rules As Rules)
            Me.m_productCatalog = productCatalog
            Me.m_trackingID = trackingID
            Me.m_mSOID = msoID
            Me.m_addressSuggestion = addressSuggestion
            Me.m_rules = rules
        End Sub
        ''' <summary>
        ''' Parameterless form leaves every member Nothing or 0, and the read-only members cannot be
        ''' filled afterward.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal productCatalog As ProductCatalog, _
                       ByVal trackingID As Integer, _
                       ByVal msoID As Integer, _
                       ByVal addressSuggestion() As USAddressSuggestionType, _
                       ByVal rules As Rules, _
                       ByVal results As Result, _
                       ByVal pCustAuth As CustomerAuthFieldDefinitionType, _
                       ByVal pDiscount As List(Of DiscountTypeQueryOffers))
            ' Reuses the five-argument constructor, then stores results, customer auth definitions
            ' and discounts.
            Me.New(productCatalog, trackingID, msoID, addressSuggestion, rules)
            Me.m_results = results
            Me.m_customerAuthFieldDefinition = pCustAuth
            Me.m_discount = pDiscount

        End Sub

        ReadOnly Property Rules() As Rules
            Get
                Return Me.m_rules
            End Get
        End Property

        ''' <summary>
        ''' Reflection prints the primitive and String properties first, then Results, customer
        ''' authorization, every bundle and every service plan.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(1000)
            sb.Append("<BR/><hr><B>WELRAVIO Query Offers Response</B><BR/>")

            Try
                Dim objType As Type = Me.GetType()
                Dim objInfo As System.Reflection.PropertyInfo
                Dim objProps() As System.Reflection.PropertyInfo = objType.GetProperties()
                Dim prop As System.Reflection.PropertyInfo
                For Each prop In objProps
                    objInfo = Me.GetType().GetProperty(prop.Name)
                    ' The filter keeps primitive or String properties; DisplayFunc is a String
                    ' property, so its summary text is printed here as well.
                    If (objInfo.PropertyType.IsPrimitive OrElse objInfo.PropertyType.Name = "String") AndAlso _
                        Not (objInfo.PropertyType.ToString.IndexOf("Dictionary") <> -1 OrElse _
                         objInfo.PropertyType.ToString.IndexOf("ProductCatalog") <> -1 OrElse _
                         objInfo.PropertyType.ToString.IndexOf("Rules") <> -1 OrElse _
                         objInfo.PropertyType.ToString.IndexOf("Result") <> -1 OrElse _
                         objInfo.PropertyType.ToString.IndexOf("Discount") <> -1 OrElse _
                         objInfo.PropertyType.ToString.IndexOf("CustomerAuthField") <> -1) Then ' Only Display Primitives:
                        sb.Append("<BR/>&nbsp;&nbsp;&nbsp;" & prop.Name & " (<i>" & objInfo.PropertyType.Name & "</i>) : " & objInfo.GetValue(Me, Nothing))
                    End If
                Next

                If Not Me.m_results Is Nothing Then
                    sb.Append("<BR/>Results: " & Me.m_results.ToString)
                End If

                If Not Me.m_customerAuthFieldDefinition Is Nothing Then
                    sb.Append("<BR/>Customer Authorization: " & Me.m_customerAuthFieldDefinition.ToString)
                End If


                sb.Append("<BR/><B>Bundles</B>")
                ' Each bundle is appended through its own ToString with no separator between
                ' entries.
                For Each Bundle In Me.m_productCatalog.Bundles
                    sb.Append(Bundle.ToString)
                Next

                sb.Append("<BR/><B>Service Plans</B>")
                For Each ServicePlan In Me.m_productCatalog.ServicePlans
                    sb.Append(ServicePlan.ToString)
                Next
                sb.Append("<hr/>")
                Return sb.ToString
            Catch ex As Exception
                ' Failures are traced to debug output and the partial dump is returned.
                Debug.WriteLine(ex.ToString())
                Return sb.ToString
            End Try
        End Function

    End Class

#End Region

#Region "B2G38 Resubmit Service"

    '<REF43 - QueryOffersResubmitV41>
    <Serializable()> _
    <DebuggerDisplay("WELRAVIOQueryOffersResubmit: Tracking ID {m_trackingID.ToString()} ")> _
    Public Class WELRAVIOQueryOffersResubmitRequest
        Inherits ProviderRequests
        Implements IProviderParameters

        ''' <summary>
        ''' Prints the identifiers and routing values on separate lines in a fixed order, with no
        ''' conditional sections.
        ''' </summary>
        Public Overrides Function ToString() As String

            Dim sb As New System.Text.StringBuilder(500)
            Try

                sb.Append("<BR/>WELRAVIOQueryOffersResubmitRequest")
                sb.Append("<BR/>Tracking ID: " & Me.TrackingID.ToString)
                sb.Append("<BR/>MSO ID: " & Me.MSOID.ToString)
                sb.Append("<BR/>Region ID: " & Me.RegionID.ToString)
                ' A Nothing AddressID concatenates as empty.
                sb.Append("<BR/>Address ID: " & Me.AddressID)
                sb.Append("<BR/>Affillate ID: " & Me.AffliateID.ToString)
                sb.Append("<BR/>Billing Station ID: " & Me.BillingStationID.ToString)
                sb.Append("<BR/>FTA: " & Me.FTA.ToString)
                sb.Append("<BR/>KMA: " & Me.KMAID.ToString)


                Return sb.ToString

            Catch ex As Exception
                Return sb.ToString
            End Try

        End Function

        '<REF46 - QueryOffersResubmitV41>
        Private m_trackingID As Integer
        ''' <summary>
        ''' TrackingID, AddressID and MSOID are read-only and come only from the constructor;
        ''' AffliateID through FTA have setters.
        ''' </summary>
        ReadOnly Property TrackingID() As Integer
            Get
                Return Me.m_trackingID
            End Get
        End Property

        '<REF49 - QueryOffersResubmitV41>
        Private m_addressID As String
        ReadOnly Property AddressID() As String
            Get
                Return Me.m_addressID
            End Get
        End Property

        Private m_mSOID As Integer
        ReadOnly Property MSOID() As Integer
            Get
                Return Me.m_mSOID
            End Get
        End Property
        ''' <summary>
        ''' Affiliate ID, set by the constructor but also changeable later.
        ''' </summary>
        Private m_affliateID As Integer
        Property AffliateID() As Integer
            Get
                Return Me.m_affliateID
            End Get
            Set(ByVal value As Integer)
                Me.m_affliateID = value
            End Set
        End Property
        Private m_region As Integer
        Property RegionID() As Integer
            Get
                Return Me.m_region
            End Get
            Set(ByVal value As Integer)
                Me.m_region = value
            End Set
        End Property
        Private m_kma As Integer
        Property KMAID() As Integer
            Get
                Return Me.m_kma
            End Get
            Set(ByVal value As Integer)
                Me.m_kma = value
            End Set
        End Property
        Private m_billing As Integer
        Property BillingStationID() As Integer
            Get
                Return Me.m_billing
            End Get
            Set(ByVal value As Integer)
                Me.m_billing = value
            End Set
        End Property
        Private m_fta As String
        Property FTA() As String
            Get
                Return Me.m_fta
            End Get
            Set(ByVal value As String)
                Me.m_fta = value
            End Set
        End Property


        '<REF43 - QueryOffersResubmitV41>
        Sub New(ByVal trackingID As Integer, ByVal mSOID As Integer, ByVal addressID As String, ByVal affliateID As Integer)
            ' Assigns the four constructor values; region, KMA, billing station and FTA keep their
            ' defaults until set.
            Me.m_addressID = addressID
            Me.m_trackingID = trackingID
            Me.m_mSOID = mSOID
            Me.m_affliateID = affliateID

        End Sub
    End Class

    ''' <summary>
    ''' Resubmit response: catalogue and rules are read-only; every other member, including result,
    ''' offers, discounts, subscriber services and MSO contact details, has a setter.
    ''' </summary>
    <Serializable()> _
    <DebuggerDisplay("WELRAVIOQueryOffersResubmitResponse: Results: _queryOffersResubmitResult.ToString(), {_itemsField.Count} items")> _
    Public Class WELRAVIOQueryOffersResubmitResponse
        Inherits ProviderResults
        Implements IProviderResults
        Private m_productCatalog As ProductCatalog
        Private m_rules As Rules
        ''' <summary>
        ''' Explicit Nothing and 0 initialisers restate the defaults, while the string members below
        ''' start as "" instead of Nothing.
        ''' </summary>
        Private m_queryOffersResubmitResult As Result = Nothing
        ReadOnly Property Rules() As Rules
            Get
                Return Me.m_rules
            End Get
        End Property

        ReadOnly Property ProductCatalog() As ProductCatalog
            Get
                Return Me.m_productCatalog
            End Get
        End Property
        Property queryOffersResubmitResult() As Result
            Get
                Return Me.m_queryOffersResubmitResult
            End Get
            Set(ByVal Value As Result)
                Me.m_queryOffersResubmitResult = Value
            End Set
        End Property

        ' REF: 60
        Private m_ItemsField As List(Of OfferType) = Nothing
        ''' <summary>
        ''' List of OfferType, so derived offers such as VideoOfferType or DataOfferType can sit in
        ''' it too.
        ''' </summary>
        Property ItemsField() As List(Of OfferType)
            Get
                Return Me.m_ItemsField
            End Get
            Set(ByVal Value As List(Of OfferType))
                Me.m_ItemsField = Value
            End Set
        End Property

        ' REF: 43
        Private m_discount As List(Of DiscountTypeQueryOffers)
        Property Discount() As List(Of DiscountTypeQueryOffers)
            Get
                Return m_discount
            End Get
            Set(ByVal Value As List(Of DiscountTypeQueryOffers))
                Me.m_discount = Value
            End Set
        End Property

        ' REF: 43
        Private m_subscriber() As CableServiceEnum = Nothing
        ''' <summary>
        ''' Array of CableServiceEnum values, Nothing until set.
        ''' </summary>
        Property subscriber() As CableServiceEnum()
            Get
                Return Me.m_subscriber
            End Get
            Set(ByVal Value As CableServiceEnum())
                Me.m_subscriber = Value
            End Set
        End Property

        Private m_trackingID As Integer = 0
        Property TrackingID() As Integer
            Get
                Return Me.m_trackingID
            End Get
            Set(ByVal Value As Integer)
                Me.m_trackingID = Value
            End Set
        End Property

        Private m_mSOID As Integer = 0
        Property MSOID() As Integer
            Get
                Return Me.m_mSOID
            End Get
            Set(ByVal Value As Integer)
                Me.m_mSOID = Value
            End Set
        End Property

        ''' <summary>
        ''' AddressID, Name, URL, Phone and Language start as empty strings rather than Nothing.
        ''' </summary>
        Private m_addressID As String = ""
        Property AddressID() As String
            Get
                Return Me.m_addressID
            End Get
            Set(ByVal Value As String)
                Me.m_addressID = Value
            End Set
        End Property

        Private m_Name As String = ""
        Property Name() As String
            Get
                Return Me.m_Name
            End Get
            Set(ByVal Value As String)
                Me.m_Name = Value
            End Set
        End Property

        Private m_URL As String = ""
        Property URL() As String
            Get
                Return Me.m_URL
            End Get
            Set(ByVal Value As String)
                Me.m_URL = Value
            End Set
        End Property

        Private m_Phone As String = ""
        Property Phone() As String
            Get
                Return Me.m_Phone
            End Get
            Set(ByVal Value As String)
                Me.m_Phone = Value
            End Set
        End Property

        Private m_Language As String = ""
        Property Language() As String
            Get
                Return Me.m_Language
            End Get
            Set(ByVal Value As String)
                Me.m_Language = Value
            End Set
        End Property

        ''' <summary>
        ''' Two-argument form sets catalogue and rules only; everything else keeps its initial 0, ""
        ''' or Nothing.
        ''' </summary>
        Public Sub New(ByVal productCatalog As ProductCatalog, ByVal rules As Rules)

            Me.m_productCatalog = productCatalog
            Me.m_rules = rules
        End Sub

        ''' <summary>
        ''' Full form writes every field directly, bypassing the setters.
        ''' </summary>
        Public Sub New(ByVal productCatalog As ProductCatalog, ByVal rules As Rules, _
                       ByVal pobjqueryOffersResubmitResult As Result, _
                       ByVal pobjItemsField As List(Of OfferType), _
                       ByVal pobjDiscount As List(Of DiscountTypeQueryOffers), _
                       ByVal pobjsubscriber() As CableServiceEnum, _
                       ByVal pintTrackingID As Integer, _
                        ByVal pintMSOID As Integer, _
                        ByVal pstrAddressID As String, _
                        ByVal pstrName As String, _
                        ByVal pstrURL As String, _
                        ByVal pstrPhone As String, _
                        ByVal pstrLanguage As String)
            Me.m_productCatalog = productCatalog
            Me.m_rules = rules
            Me.m_queryOffersResubmitResult = pobjqueryOffersResubmitResult
            Me.m_ItemsField = pobjItemsField
            Me.m_discount = pobjDiscount
            Me.m_subscriber = pobjsubscriber
            Me.m_trackingID = pintTrackingID
            Me.m_mSOID = pintMSOID
            Me.m_addressID = pstrAddressID
            Me.m_Name = pstrName
            Me.m_URL = pstrURL
            Me.m_Phone = pstrPhone
            Me.m_Language = pstrLanguage
        End Sub

        ''' <summary>
        ''' Parameterless form leaves catalogue and rules Nothing, with no setter to change them.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Unlike the other response dumps there is no heading; the reflection pass prints the
        ''' Integer and String properties, then every bundle and service plan.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(1000)
            Try
                Dim objType As Type = Me.GetType()
                Dim objInfo As System.Reflection.PropertyInfo
                Dim objProps() As System.Reflection.PropertyInfo = objType.GetProperties()
                Dim prop As System.Reflection.PropertyInfo
                For Each prop In objProps
                    objInfo = Me.GetType().GetProperty(prop.Name)
                    ' Properties kept here are TrackingID, MSOID, AddressID, Name, URL, Phone and
                    ' Language, plus any inherited primitive or String properties.
                    If (objInfo.PropertyType.IsPrimitive OrElse objInfo.PropertyType.Name = "String") AndAlso _
                        Not (objInfo.PropertyType.ToString.IndexOf("Dictionary") <> -1 OrElse _
                         objInfo.PropertyType.ToString.IndexOf("ProductCatalog") <> -1 OrElse _
                         objInfo.PropertyType.ToString.IndexOf("Rules") <> -1 OrElse _
                         objInfo.PropertyType.ToString.IndexOf("OfferType") <> -1 OrElse _
                         objInfo.PropertyType.ToString.IndexOf("Discount") <> -1) Then ' Only Display Primitives:
                        sb.Append("<BR/>&nbsp;&nbsp;&nbsp;" & prop.Name & " (<i>" & objInfo.PropertyType.Name & "</i>) : " & objInfo.GetValue(Me, Nothing))
                    End If
                Next


                sb.Append("<BR/><H2>Bundles</H2>")
                For Each Bundle In Me.m_productCatalog.Bundles
                    sb.Append(Bundle.ToString)
                Next

                sb.Append("<BR/><H2>Service Plans</H2>")
                For Each ServicePlan In Me.m_productCatalog.ServicePlans
                    sb.Append(ServicePlan.ToString)
                Next

                Return sb.ToString
            Catch ex As Exception
                ' Failures are traced to debug output and the partial dump is returned.
                Debug.WriteLine(ex.ToString())
                Return sb.ToString
            End Try
        End Function

    End Class

#End Region

#Region "2.0 Updatesfor QueryOffersWELRAVIOResults"

#Region " MSO Offer Response Start"

    '<REF1 - MSOOffersResponseType>
    <Serializable()> _
    <DebuggerDisplay("MSOOffersResponseType: {_itemsField.Count} Offers")> _
    Public Class MSOOffersResponseType

        ''' <summary>
        ''' Prints the MSO details through DefaultString, then each address suggestion, offer and
        ''' discount, the result, customer auth definitions and the two number-portable flags.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(500)
            Try
                sb.Append("<BR/>MSOOffersResponseType")
                sb.Append("<BR/>Name: " & EntityWELRAVIOServices.Utility.DefaultString(Me.m_nameField))
                sb.Append("<BR/>URL: " & EntityWELRAVIOServices.Utility.DefaultString(Me.m_uRLField))
                sb.Append("<BR/>phone: " & EntityWELRAVIOServices.Utility.DefaultString(Me.m_phoneField))
                sb.Append("<BR/>language: " & EntityWELRAVIOServices.Utility.DefaultString(Me.m_languageField))
                sb.Append("<BR/>addressid: " & EntityWELRAVIOServices.Utility.DefaultString(Me.m_addressIDField))
                sb.Append("<BR/>MSOID: " & Me.MSOID.ToString)

                ' Each suggestion prints as its base address followed directly by its ID.
                If Not Me.m_addressSuggestionField Is Nothing Then
                    For ii As Integer = 0 To Me.m_addressSuggestionField.Length - 1
                        sb.Append("<BR/>addressSuggestion : " & Me.m_addressSuggestionField(ii).ToString)
                    Next
                End If


                If Not Me.m_itemsField Is Nothing Then
                    For ii As Integer = 0 To Me.m_itemsField.Length - 1
                        ' Each OfferType element prints through the ToString of its runtime type,
                        ' so a VoiceOfferType entry includes its voice details.
                        sb.Append("<BR/>items : " & Me.m_itemsField(ii).ToString)
                    Next
                End If

                If Not Me.m_discountField Is Nothing Then
                    For ii As Integer = 0 To Me.m_discountField.Length - 1
                        sb.Append("<BR/>discount : " & Me.m_discountField(ii).ToString)
                    Next
                End If

                If Not Me.m_mSOOffersResultField Is Nothing Then
                    sb.Append("<BR/>Result: " & Me.m_mSOOffersResultField.ToString)
                End If

                If Not Me.m_customerAuthField Is Nothing Then
                    sb.Append("<BR/>Result: " & m_customerAuthField.ToString())
                End If

                ' The two Boolean flags always print, False when unset.
                sb.Append("<BR/>Number Portable : " & Me.NumberPortable.ToString())
                sb.Append("<BR/>Number Portable Specified : " & Me.NumberPortableSpecified.ToString())

                Return sb.ToString
            Catch ex As Exception
                Return sb.ToString
            End Try
        End Function
        '<REF49 - MSOOffersResponseType>
        Private m_mSOOffersResultField As Result
        ''' <summary>
        ''' Result for this MSO's part of the response.
        ''' </summary>
        Property MSOOffersResult() As Result
            Get
                Return Me.m_mSOOffersResultField
            End Get
            Set(ByVal Value As Result)
                Me.m_mSOOffersResultField = Value
            End Set
        End Property

        '<REF50 - MSOOffersResponseType>
        Private m_addressSuggestionField() As USAddressSuggestionType
        ''' <summary>
        ''' Suggested addresses, stored as the caller's array.
        ''' </summary>
        Property AddressSuggestion() As USAddressSuggestionType()
            Get
                Return Me.m_addressSuggestionField
            End Get
            Set(ByVal Value As USAddressSuggestionType())
                Me.m_addressSuggestionField = Value
            End Set
        End Property

        '<REF51 - MSOOffersResponseType>
        Private m_itemsField() As OfferType
        Property Items() As OfferType()
            Get
                Return Me.m_itemsField
            End Get
            Set(ByVal Value As OfferType())
                Me.m_itemsField = Value
            End Set
        End Property
        '<REF52 - MSOOffersResponseType>
        Private m_discountField() As DiscountTypeQueryOffers
        Property Discount() As DiscountTypeQueryOffers()
            Get
                Return Me.m_discountField
            End Get
            Set(ByVal Value As DiscountTypeQueryOffers())
                Me.m_discountField = Value
            End Set
        End Property

        '<REF53 -MSOOffersResponseType>
        Private m_mSOIDField As Integer
        Property MSOID() As Integer
            Get
                Return Me.m_mSOIDField
            End Get
            Set(ByVal Value As Integer)
                Me.m_mSOIDField = Value
            End Set
        End Property

        '<REF54 - MSOOffersResponseType>
        Private m_nameField As String
        Property Name() As String
            Get
                Return Me.m_nameField
            End Get
            Set(ByVal Value As String)
                Me.m_nameField = Value
            End Set
        End Property

        '<REF55 - MSOOffersResponseType>
        Private m_uRLField As String
        Property URL() As String
            Get
                Return Me.m_uRLField
            End Get
            Set(ByVal Value As String)
                Me.m_uRLField = Value
            End Set
        End Property

        '<REF56 - MSOOffersResponseType>
        Private m_phoneField As String
        Property Phone() As String
            Get
                Return Me.m_phoneField
            End Get
            Set(ByVal Value As String)
                Me.m_phoneField = Value
            End Set
        End Property

        '<REF57 - MSOOffersResponseType>
        Private m_languageField As String
        Property Language() As String
            Get
                Return Me.m_languageField
            End Get
            Set(ByVal Value As String)
                Me.m_languageField = Value
            End Set
        End Property

        '<REF58 - MSOOffersResponseType>
        Private m_addressIDField As String
        Property AddressID() As String
            Get
                Return Me.m_addressIDField
            End Get
            Set(ByVal Value As String)
                Me.m_addressIDField = Value
            End Set
        End Property

        ''' <summary>
        ''' Ten-argument form assigns through properties; NumberPortable, NumberPortableSpecified
        ''' and CustomerAuth stay False or Nothing, and Language takes the argument rather than
        ''' "en-us".
        ''' </summary>
        Public Sub New(ByVal mSOOffersResult As Result, ByVal addressSuggestion() As USAddressSuggestionType, _
                       ByVal items() As OfferType, ByVal discount() As DiscountTypeQueryOffers, _
                       ByVal mSOID As Integer, ByVal name As String, _
                       ByVal uRL As String, ByVal phone As String, _
                       ByVal language As String, ByVal addressID As String)
            Me.MSOOffersResult = mSOOffersResult
            Me.AddressSuggestion = addressSuggestion
            Me.Items = items
            Me.Discount = discount
            Me.MSOID = mSOID
            Me.Name = name
            Me.URL = uRL
            Me.Phone = phone
            Me.Language = language
            Me.AddressID = addressID
        End Sub

        Public Sub New(ByVal mSOOffersResult As Result, ByVal addressSuggestion() As USAddressSuggestionType, _
                       ByVal items() As OfferType, ByVal discount() As DiscountTypeQueryOffers, _
                       ByVal mSOID As Integer, ByVal name As String, _
                       ByVal uRL As String, ByVal phone As String, _
                       ByVal language As String, ByVal addressID As String, _
                       ByVal pblnnumberPortable As Boolean, ByVal pblnNumberPortableSpecified As Boolean, _
                       ByVal pobjCustAuth As CustomerAuthFieldDefinitionType)
            ' Chains to the ten-argument form, then writes the portability flags and customer auth
            ' straight into their fields.
            Me.New(mSOOffersResult, addressSuggestion, items, discount, mSOID, name, uRL, phone, language, addressID)
            Me.m_vnumberPortableField = pblnnumberPortable
            Me.m_numberPortableFieldSpecified = pblnNumberPortableSpecified
            Me.m_customerAuthField = pobjCustAuth
        End Sub

        Public Sub New()
            ' Only the parameterless form defaults Language to "en-us"; the other two constructors
            ' take it from the caller, Nothing included.
            Me.m_languageField = "en-us"
        End Sub

        ''' <summary>
        ''' Number-portable flag with a Specified companion, since False here is otherwise
        ''' indistinguishable from unset.
        ''' </summary>
        Private m_vnumberPortableField As Boolean
        Property NumberPortable() As Boolean
            Get
                Return Me.m_vnumberPortableField
            End Get
            Set(ByVal Value As Boolean)
                Me.m_vnumberPortableField = Value
            End Set
        End Property

        Private m_numberPortableFieldSpecified As Boolean
        Property NumberPortableSpecified() As Boolean
            Get
                Return Me.m_numberPortableFieldSpecified
            End Get
            Set(ByVal Value As Boolean)
                Me.m_numberPortableFieldSpecified = Value
            End Set
        End Property

        Private m_customerAuthField As CustomerAuthFieldDefinitionType
        Property CustomerAuth() As CustomerAuthFieldDefinitionType
            Get
                Return Me.m_customerAuthField
            End Get
            Set(Value As CustomerAuthFieldDefinitionType)
                Me.m_customerAuthField = Value
            End Set
        End Property

    End Class
#End Region

#Region "3.0 Added for support for BundledOfferType"

    '<REF1 - BundledOfferType>
    <Serializable()> _
    <DebuggerDisplay("BundledOfferType: ID={mybase.OfferID }")> _
    Public Class BundledOfferType
        Inherits OfferType
        ''' <summary>
        ''' Prints only the heading and the data, video and voice extensions; it does not call
        ''' OfferType.ToString, so the inherited offer fields and the wireless voice extension are
        ''' not in this output.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(500)
            Try
                sb.Append("<BR/>BundledOfferType")
                If Not Me.m_dataExtensionField Is Nothing Then
                    sb.Append(Me.m_dataExtensionField.ToString)
                End If

                If Not Me.m_videoExtensionField Is Nothing Then
                    sb.Append(Me.m_videoExtensionField.ToString)
                End If

                If Not Me.m_voiceExtensionField Is Nothing Then
                    sb.Append(Me.m_voiceExtensionField.ToString)
                End If

                Return sb.ToString
            Catch ex As Exception
                Return sb.ToString
            End Try
        End Function


        ''' <summary>
        ''' Nothing until set; ToString skips it in that case.
        ''' </summary>
        Private m_dataExtensionField As DataExtensionType
        ''' <summary>
        ''' Data extension. wuth max quantity one item
        ''' Choice.MaxOccurs = "1" MinOccurs="0"``
        ''' </summary>
        Property DataExtension() As DataExtensionType
            Get
                Return Me.m_dataExtensionField
            End Get
            Set(Value As DataExtensionType)
                Me.m_dataExtensionField = Value
            End Set
        End Property

        Private m_videoExtensionField As VideoExtensionType
        ''' <summary>
        ''' Video extension. wuth max quantity one item
        ''' Choice.MaxOccurs = "1" MinOccurs="0"``
        ''' </summary>
        Property VideoExtension() As VideoExtensionType
            Get
                Return Me.m_videoExtensionField
            End Get
            Set(Value As VideoExtensionType)
                Me.m_videoExtensionField = Value
            End Set
        End Property

        Private m_voiceExtensionField As VoiceExtensionType
        ''' <summary>
        ''' Voice extension. wuth max quantity one item
        ''' Choice.MaxOccurs = "1" MinOccurs="0"``
        ''' </summary>
        Property VoiceExtension() As VoiceExtensionType
            Get
                Return Me.m_voiceExtensionField
            End Get
            Set(Value As VoiceExtensionType)
                Me.m_voiceExtensionField = Value
            End Set
        End Property

        Private m_wirelessVoiceExtensionField As WirelessVoiceExtensionType
        ''' <summary>
        ''' wirelessVoice extension. wuth max quantity one item
        ''' Choice.MaxOccurs = "1" MinOccurs="0"``
        ''' </summary>
        Property WirelessVoiceExtension() As WirelessVoiceExtensionType
            Get
                Return Me.m_wirelessVoiceExtensionField
            End Get
            Set(Value As WirelessVoiceExtensionType)
                Me.m_wirelessVoiceExtensionField = Value
            End Set
        End Property

        ''' <summary>
        ''' Parameterless only; every extension starts Nothing and the inherited offer members keep
        ''' their defaults.
        ''' </summary>
        Public Sub New()
        End Sub
    End Class

#End Region

#Region "3.0 Extensions:Data, Video, Voice - Start"

    '<REF1 - DataExtensionType>
    <Serializable()> _
    <DebuggerDisplay("DataExtension: Upload={uploadSpeedField.ToString()}, download={downloadSpeedField.ToString()},  email={emailAccountsField.ToString()},  webspace={webspaceField.ToString()},  dialup={dialUpAccessField.ToString()},  Static IP={staticIPAddressesField.ToString()},  dynamic IP={dynamicIPAddressesField.ToString()},  Reqmts={requirementsField.ToString()},  Svc Line={serviceLineIDField}")> _
    Public Class DataExtensionType
        ''' <summary>
        ''' Speeds, web space, requirements and service line print only when set; email accounts,
        ''' the dial-up flag and both IP counts always print, as 0 or False by default.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(1000)
            Try

                sb.Append("<BR/><B>DataExtension</B>:")
                If Not Me.m_uploadSpeedField Is Nothing Then
                    ' DataSpeedType.ToString adds its own <BR/> and labels, so the upload line
                    ' nests "Data Speed Type Unit" text after "Upload Speed:".
                    sb.Append("<BR/>Upload Speed: " & Me.m_uploadSpeedField.ToString)
                End If

                If Not Me.m_downloadSpeedField Is Nothing Then
                    sb.Append("<BR/>Download Speed: " & Me.m_downloadSpeedField.ToString)
                End If

                ' Integer count with no unset state, so 0 prints when never set.
                sb.Append("<BR/>email accounts: " & Me.m_emailAccountsField.ToString)

                If Not Me.m_webspaceField Is Nothing Then
                    sb.Append("<BR/>Web Space: " & Me.m_webspaceField.ToString)
                End If

                ' Read through the property; the dial-up flag prints True or False.
                sb.Append("<BR/>Dialup Access: " & Me.DialUpAccess.ToString())
                sb.Append("<BR/>Static IP Addresses: " & Me.m_staticIPAddressesField.ToString)
                sb.Append("<BR/>Dynamic IP Addresses: " & Me.m_dynamicIPAddressesField.ToString)

                If Not (Me.m_requirementsField Is Nothing) Then
                    sb.Append("<BR/>Requirements: " & Me.m_requirementsField.ToString)
                End If

                If Not (Me.m_serviceLineIDField Is Nothing) Then
                    sb.Append("<BR/>ServiceLineID: " & Me.m_serviceLineIDField.ToString)
                End If
                Return sb.ToString
            Catch ex As Exception
                ' Failures are traced to debug output and the partial text is returned.
                Debug.WriteLine(ex.ToString())
                Return sb.ToString
            End Try
        End Function
        Private m_uploadSpeedField As DataSpeedType
        Property UploadSpeed() As DataSpeedType
            Get
                Return Me.m_uploadSpeedField
            End Get
            Set(Value As DataSpeedType)
                Me.m_uploadSpeedField = Value
            End Set
        End Property

        Private m_downloadSpeedField As DataSpeedType
        Property DownloadSpeed() As DataSpeedType
            Get
                Return Me.m_downloadSpeedField
            End Get
            Set(Value As DataSpeedType)
                Me.m_downloadSpeedField = Value
            End Set
        End Property

        ''' <summary>
        ''' Integer counts with no range check.
        ''' </summary>
        Private m_emailAccountsField As Integer
        Property EmailAccounts() As Integer
            Get
                Return Me.m_emailAccountsField
            End Get
            Set(Value As Integer)
                Me.m_emailAccountsField = Value
            End Set
        End Property

        Private m_webspaceField As DiskSpaceType
        Property Webspace() As DiskSpaceType
            Get
                Return Me.m_webspaceField
            End Get
            Set(Value As DiskSpaceType)
                Me.m_webspaceField = Value
            End Set
        End Property

        Private m_dialUpAccessField As Boolean
        Property DialUpAccess() As Boolean
            Get
                Return Me.m_dialUpAccessField
            End Get
            Set(Value As Boolean)
                Me.m_dialUpAccessField = Value
            End Set
        End Property

        ''' <summary>
        ''' Static and dynamic IP counts are separate Integers, both 0 by default.
        ''' </summary>
        Private m_staticIPAddressesField As Integer
        Property StaticIPAddresses() As Integer
            Get
                Return Me.m_staticIPAddressesField
            End Get
            Set(Value As Integer)
                Me.m_staticIPAddressesField = Value
            End Set
        End Property

        Private m_dynamicIPAddressesField As Integer
        Property DynamicIPAddresses() As Integer
            Get
                Return Me.m_dynamicIPAddressesField
            End Get
            Set(Value As Integer)
                Me.m_dynamicIPAddressesField = Value
            End Set
        End Property

        Private m_requirementsField As String
        ''' <summary>
        ''' Plain English message abbout offer requirements. OPTIONAL.
        ''' </summary>
        Property Requirements() As String
            Get
                Return Me.m_requirementsField
            End Get
            Set(ByVal value As String)
                Me.m_requirementsField = value
            End Set
        End Property

        Private m_serviceLineIDField As String
        Property ServiceLineID() As String
            Get
                Return Me.m_serviceLineIDField
            End Get
            Set(ByVal value As String)
                Me.m_serviceLineIDField = value
            End Set
        End Property


        ''' <summary>
        ''' Parameterless only; every field starts at its default.
        ''' </summary>
        Public Sub New()
        End Sub

    End Class

    '<REF1 - VideoExtensionType>
    <Serializable()> _
    <DebuggerDisplay("VideoExtension: {channelsfield.Channel.Length} channels, {premiumChannelsfield.Channel.Length } premium channels")> _
    Public Class VideoExtensionType
        ''' <summary>
        ''' Prints the service line when set, the category name, requirements (empty by default),
        ''' then the channel and premium channel lists.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(100)
            Try
                sb.Append("<BR/><B>Video Extension</B>")

                If Not (Me.m_serviceLineIDField Is Nothing) Then
                    sb.Append("<BR/>Service line ID: " & Me.m_serviceLineIDField)
                End If

                ' The cast to System.Enum still yields the member name, for example m_HDDigital.
                sb.Append("<BR/>Category Field: " & CType(Me.m_categoryField, System.Enum).ToString())
                sb.Append("<BR/>Requirements: " & EntityWELRAVIOServices.Utility.DefaultString(Me.m_requirementsField))

                If Not Me.m_channelsField Is Nothing Then
                    sb.Append("<BR/>Channels : " & Me.m_channelsField.ToString)
                End If

                If Not Me.m_premiumChannelsField Is Nothing Then
                    sb.Append("<BR/>Premium Channels: " & Me.m_premiumChannelsField.ToString)
                End If

                Return sb.ToString
            Catch ex As Exception
                ' Failures are traced to debug output and the partial text is returned.
                Debug.WriteLine(ex.ToString())
                Return sb.ToString
            End Try
        End Function
        ''' <summary>
        ''' Starts as String.Empty rather than Nothing.
        ''' </summary>
        Private m_requirementsField As String = String.Empty
        ''' <summary>
        ''' Plain English message abbout offer requirements. OPTIONAL.
        ''' </summary>
        Property Requirements() As String
            Get
                Return Me.m_requirementsField
            End Get
            Set(ByVal value As String)
                Me.m_requirementsField = value
            End Set
        End Property

        ''' <summary>
        ''' Channel lists use ChannelsType, each with its own count and names.
        ''' </summary>
        Private m_channelsField As ChannelsType
        ''' <summary>
        ''' Channel List
        ''' </summary>
        Property Channels() As ChannelsType
            Get
                Return Me.m_channelsField
            End Get
            Set(ByVal value As ChannelsType)
                Me.m_channelsField = value
            End Set
        End Property

        Private m_premiumChannelsField As ChannelsType
        ''' <summary>
        ''' premium channel List
        ''' </summary>
        Property PremiumChannels() As ChannelsType
            Get
                Return Me.m_premiumChannelsField
            End Get
            Set(ByVal value As ChannelsType)
                Me.m_premiumChannelsField = value
            End Set
        End Property

        ''' <summary>
        ''' Defaults to m_Basic, the enum's 0; the class has no constructor.
        ''' </summary>
        Private m_categoryField As VideoCategoryEnum
        Property Category() As VideoCategoryEnum
            Get
                Return Me.m_categoryField
            End Get
            Set(ByVal value As VideoCategoryEnum)
                Me.m_categoryField = value
            End Set
        End Property

        Private m_serviceLineIDField As String
        Property ServiceLineID() As String
            Get
                Return Me.m_serviceLineIDField
            End Get
            Set(ByVal Value As String)
                Me.m_serviceLineIDField = Value
            End Set
        End Property


    End Class

    '<REF1 - VoiceExtensionType>
    <Serializable()> _
    Public Class VoiceExtensionType
        ''' <summary>
        ''' Optional strings and prices print only when set; the long-distance charge and all five
        ''' calling-feature flags always print.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(100)
            Try

                sb.Append("<BR/><B>Voice Extension</B>")
                ' Minutes are a String, so the value prints exactly as stored.
                If Not Me.m_longDistanceMinutesField Is Nothing Then
                    sb.Append("<BR/>Long Distance Minutes " & Me.m_longDistanceMinutesField)
                End If
                ' Decimal charge, 0 when never set.
                sb.Append("<BR/>Long Distance Charges: " & Me.m_longDistanceChargesField.ToString)
                If Not Me.m_voiceMailPriceField Is Nothing Then
                    sb.Append("<BR/>Voice mail price: " & Me.m_voiceMailPriceField.ToString)
                End If

                If Not Me.m_additionalLinePriceField Is Nothing Then
                    sb.Append("<BR/>Additional Line price: " & Me.m_additionalLinePriceField.ToString)
                End If
                If Not Me.m_internationalPriceField Is Nothing Then
                    sb.Append("<BR/>International price: " & Me.m_internationalPriceField.ToString)
                End If
                sb.Append("<BR/>Requirements: " & EntityWELRAVIOServices.Utility.DefaultString(Me.m_requirementsField))
                sb.Append("<BR/>Includes Caller ID " & Me.IncludesCallerID.ToString())
                sb.Append("<BR/>Includes Call Waiting " & Me.IncludesCallWaiting.ToString())
                sb.Append("<BR/>Includes Caller ID with Call Waiting " & Me.IncludesCallerIDWithCallWaiting.ToString())
                sb.Append("<BR/>Includes Call Return " & Me.m_includesCallReturnField.ToString())
                sb.Append("<BR/>Includes 3way calling " & Me.m_includes3WayCallingField.ToString())

                ' ServiceLineID is read through its property; String.ToString returns the same
                ' text.
                If Not (Me.ServiceLineID Is Nothing) Then
                    sb.Append("<BR/>Service Line ID : " & Me.ServiceLineID.ToString())
                End If

                Return sb.ToString
            Catch ex As Exception
                Debug.WriteLine(ex.ToString())
                Return sb.ToString
            End Try
        End Function

        ''' <summary>
        ''' Minutes held as a String, so any text fits without parsing.
        ''' </summary>
        Private m_longDistanceMinutesField As String
        Property LongDistanceMinutes() As String
            Get
                Return Me.m_longDistanceMinutesField
            End Get
            Set(Value As String)
                Me.m_longDistanceMinutesField = Value
            End Set
        End Property

        ''' <summary>
        ''' Decimal charge with no range check.
        ''' </summary>
        Private m_longDistanceChargesField As Decimal
        Property LongDistanceCharges() As Decimal
            Get
                Return Me.m_longDistanceChargesField
            End Get
            Set(Value As Decimal)
                Me.m_longDistanceChargesField = Value
            End Set
        End Property

        ''' <summary>
        ''' The three PriceType members each render as a full HTML table when set.
        ''' </summary>
        Private m_voiceMailPriceField As PriceType
        Property VoiceMailPrice() As PriceType
            Get
                Return Me.m_voiceMailPriceField
            End Get
            Set(Value As PriceType)
                Me.m_voiceMailPriceField = Value
            End Set
        End Property

        Private m_internationalPriceField As PriceType
        Property InternationalPrice() As PriceType
            Get
                Return Me.m_internationalPriceField
            End Get
            Set(Value As PriceType)
                Me.m_internationalPriceField = Value
            End Set
        End Property

        Private m_additionalLinePriceField As PriceType
        Property AdditionalLinePrice() As PriceType
            Get
                Return Me.m_additionalLinePriceField
            End Get
            Set(Value As PriceType)
                Me.m_additionalLinePriceField = Value
            End Set
        End Property

        ''' <summary>
        ''' The five calling-feature flags are plain Booleans, False by default.
        ''' </summary>
        Private m_includesCallerIDField As Boolean
        Property IncludesCallerID() As Boolean
            Get
                Return Me.m_includesCallerIDField
            End Get
            Set(Value As Boolean)
                Me.m_includesCallerIDField = Value
            End Set
        End Property

        Private m_includesCallWaitingField As Boolean
        Property IncludesCallWaiting() As Boolean
            Get
                Return Me.m_includesCallWaitingField
            End Get
            Set(Value As Boolean)
                Me.m_includesCallWaitingField = Value
            End Set
        End Property

        Private m_includesCallerIDWithCallWaitingField As Boolean
        Property IncludesCallerIDWithCallWaiting() As Boolean
            Get
                Return Me.m_includesCallerIDWithCallWaitingField
            End Get
            Set(ByVal Value As Boolean)
                Me.m_includesCallerIDWithCallWaitingField = Value
            End Set
        End Property

        Private m_includesCallReturnField As Boolean
        Property IncludesCallReturn() As Boolean
            Get
                Return Me.m_includesCallReturnField
            End Get
            Set(Value As Boolean)
                Me.m_includesCallReturnField = Value
            End Set
        End Property

        Private m_includes3WayCallingField As Boolean
        Property Includes3WayCalling() As Boolean
            Get
                Return Me.m_includes3WayCallingField
            End Get
            Set(Value As Boolean)
                Me.m_includes3WayCallingField = Value
            End Set
        End Property

        Private m_requirementsField As String
        ''' <summary>
        ''' Plain English message abbout offer requirements. OPTIONAL.
        ''' </summary>
        Property Requirements() As String
            Get
                Return Me.m_requirementsField
            End Get
            Set(ByVal value As String)
                Me.m_requirementsField = value
            End Set
        End Property

        Private m_serviceLineIDField As String
        Public Property ServiceLineID() As String
            Get
                Return Me.m_serviceLineIDField
            End Get
            Set(ByVal Value As String)
                Me.m_serviceLineIDField = Value
            End Set
        End Property

    End Class
    '<REF2 - WirelessVoiceExtensionType>
    <Serializable()> _
    Public Class WirelessVoiceExtensionType

        '<REF83 - WirelessVoiceExtensionType>
        Private m_anytimeMinutesField As String
        ''' <summary>
        ''' The minute allowances and peak period are kept as strings with no parsing. The class has
        ''' neither a ToString override nor a constructor, and BundledOfferType.ToString does not
        ''' print it.
        ''' </summary>
        Public Property AnytimeMinutes() As String
            Get
                Return Me.m_anytimeMinutesField
            End Get
            Set(value As String)
                Me.m_anytimeMinutesField = value
            End Set
        End Property

        '<REF84 - WirelessVoiceExtensionType>
        Private m_offPeakMinutesField As String
        Public Property OffPeakMinutes() As String
            Get
                Return Me.m_offPeakMinutesField
            End Get
            Set(value As String)
                Me.m_offPeakMinutesField = value
            End Set
        End Property

        '<REF85 - WirelessVoiceExtensionType>
        Private m_weekendMinutesField As String
        Public Property WeekendMinutes() As String
            Get
                Return Me.m_weekendMinutesField
            End Get
            Set(value As String)
                Me.m_weekendMinutesField = value
            End Set
        End Property

        '<REF86 - WirelessVoiceExtensionType>
        Private m_mobileMinutesField As String
        Public Property MobileMinutes() As String
            Get
                Return Me.m_mobileMinutesField
            End Get
            Set(value As String)
                Me.m_mobileMinutesField = value
            End Set
        End Property

        '<REF87 - WirelessVoiceExtensionType>
        Private m_longDistanceMinutesField As String
        Public Property LongDistanceMinutes() As String
            Get
                Return Me.m_longDistanceMinutesField
            End Get
            Set(value As String)
                Me.m_longDistanceMinutesField = value
            End Set
        End Property

        '<REF88 - WirelessVoiceExtensionType>
        Private m_peakPeriodField As String
        Public Property PeakPeriod() As String
            Get
                Return Me.m_peakPeriodField
            End Get
            Set(value As String)
                Me.m_peakPeriodField = value
            End Set
        End Property

        '<REF89 - WirelessVoiceExtensionType>
        Private m_additionalMinutesField As Decimal
        ''' <summary>
        ''' Decimal charges with no range check, 0 by default.
        ''' </summary>
        Public Property AdditionalMinutes() As Decimal
            Get
                Return Me.m_additionalMinutesField
            End Get
            Set(value As Decimal)
                Me.m_additionalMinutesField = value
            End Set
        End Property

        '<REF90 - WirelessVoiceExtensionType>
        Private m_roamingChargeField As Decimal
        Public Property RoamingCharge() As Decimal
            Get
                Return Me.m_roamingChargeField
            End Get
            Set(value As Decimal)
                Me.m_roamingChargeField = value
            End Set
        End Property

        '<REF91 - WirelessVoiceExtensionType>
        Private m_voiceMailPriceField As PriceType
        ''' <summary>
        ''' Voice mail price as a PriceType, Nothing until set.
        ''' </summary>
        Public Property VoiceMailPrice() As PriceType
            Get
                Return Me.m_voiceMailPriceField
            End Get
            Set(value As PriceType)
                Me.m_voiceMailPriceField = value
            End Set
        End Property

        '<REF92 - WirelessVoiceExtensionType>
        Private m_includesCallerIDField As Boolean
        Public Property IncludesCallerID() As Boolean
            Get
                Return Me.m_includesCallerIDField
            End Get
            Set(value As Boolean)
                Me.m_includesCallerIDField = value
            End Set
        End Property

        '<REF93 - WirelessVoiceExtensionType>
        Private m_includesCallWaitingField As Boolean
        Public Property IncludesCallWaiting() As Boolean
            Get
                Return Me.m_includesCallWaitingField
            End Get
            Set(value As Boolean)
                Me.m_includesCallWaitingField = value
            End Set
        End Property

        '<REF94 - WirelessVoiceExtensionType>
        Private m_includesCallerIDWithCallWaitingField As Boolean
        Public Property IncludesCallerIDWithCallWaiting() As Boolean
            Get
                Return Me.m_includesCallerIDWithCallWaitingField
            End Get
            Set(value As Boolean)
                Me.m_includesCallerIDWithCallWaitingField = value
            End Set
        End Property

        '<REF95 - WirelessVoiceExtensionType>
        Private m_includesCallReturnField As Boolean
        Public Property IncludesCallReturn() As Boolean
            Get
                Return Me.m_includesCallReturnField
            End Get
            Set(value As Boolean)
                Me.m_includesCallReturnField = value
            End Set
        End Property

        '<REF96 - WirelessVoiceExtensionType>
        Private m_includes3WayCallingField As Boolean
        Public Property Includes3WayCalling() As Boolean
            Get
                Return Me.m_includes3WayCallingField
            End Get
            Set(value As Boolean)
                Me.m_includes3WayCallingField = value
            End Set
        End Property

        '<REF97 - WirelessVoiceExtensionType>
        Private m_internetAccessField As DetailType
        ''' <summary>
        ''' The three DetailType members pair an Included flag with a text value; they are Nothing
        ''' until set.
        ''' </summary>
        Public Property InternetAccess() As DetailType
            Get
                Return Me.m_internetAccessField
            End Get
            Set(value As DetailType)
                Me.m_internetAccessField = value
            End Set
        End Property

        '<REF98 - WirelessVoiceExtensionType>
        Private m_textMessagingField As DetailType
        Public Property TextMessaging() As DetailType
            Get
                Return Me.m_textMessagingField
            End Get
            Set(value As DetailType)
                Me.m_textMessagingField = value
            End Set
        End Property


        '<REF99 - WirelessVoiceExtensionType>
        Private m_directoryAssistanceField As DetailType
        Public Property DirectoryAssistance() As DetailType
            Get
                Return Me.m_directoryAssistanceField
            End Get
            Set(value As DetailType)
                Me.m_directoryAssistanceField = value
            End Set
        End Property

        '<REF100 - WirelessVoiceExtensionType>
        Private m_serviceLineIDField As String
        Public Property ServiceLineID() As String
            Get
                Return Me.m_serviceLineIDField
            End Get
            Set(value As String)
                Me.m_serviceLineIDField = value
            End Set
        End Property
    End Class
#End Region

#Region "3.0 Common Objects for Video, voice and Data"

#Region "New for Video Offers"

    ' REF8.9
    ''' Video Offer Class
    <Serializable()> _
    <DebuggerDisplay("Video Offer Type: id={OfferID} , short name {ShortName} Requirements {Requirements}")> _
    Public Class VideoOfferType
        Inherits OfferType
        ''' <summary>
        ''' Prints only the video-specific members; unlike VoiceOfferType it does not call
        ''' OfferType.ToString first, so names, prices and IDs are not in this text.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(500)
            Try
                sb.Append("<BR/>Video Offer Type")
                If Not Me.m_channelsField Is Nothing Then
                    sb.Append("<BR/>Channels: " & Me.m_channelsField.ToString)
                End If
                If Not Me.m_premiumChannelsField Is Nothing Then
                    sb.Append("<BR/>Premium Channels: " & Me.m_premiumChannelsField.ToString)
                End If
                ' Category prints its enum name, m_Basic by default.
                sb.Append("<BR/>Category : " & Me.m_categoryField.ToString)
                sb.Append("<BR/>Requirements: " & EntityWELRAVIOServices.Utility.DefaultString(Me.m_requirementsField))
                Return sb.ToString
            Catch ex As Exception
                ' REF10.2
                Return sb.ToString
            End Try

        End Function

        ''' <summary>
        ''' Channel lists use ChannelsType, each Nothing until set.
        ''' </summary>
        Private m_channelsField As ChannelsType
        ''' <summary>
        ''' Channel List
        ''' </summary>
        Property Channels() As ChannelsType
            Get
                Return Me.m_channelsField
            End Get
            Set(Value As ChannelsType)
                Me.m_channelsField = Value
            End Set
        End Property
        Private m_premiumChannelsField As ChannelsType
        ''' <summary>
        ''' premium channel List
        ''' </summary>
        Property PremiumChannels() As ChannelsType
            Get
                Return Me.m_premiumChannelsField
            End Get
            Set(Value As ChannelsType)
                Me.m_premiumChannelsField = Value
            End Set
        End Property
        Private m_categoryField As VideoCategoryEnum
        Property Category() As VideoCategoryEnum
            Get
                Return Me.m_categoryField
            End Get
            Set(Value As VideoCategoryEnum)
                Me.m_categoryField = Value
            End Set
        End Property
        Private m_requirementsField As String
        ''' <summary>
        ''' Plain English message abbout requirements. OPTIONAL.
        ''' </summary>
        Property Requirements() As String
            Get
                Return Me.m_requirementsField
            End Get
            Set(ByVal value As String)
                Me.m_requirementsField = value
            End Set
        End Property

        ''' <summary>
        ''' Parameterless only.
        ''' </summary>
        Public Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' Offer type with the same wireless members as WirelessVoiceExtensionType plus Requirements,
    ''' but without ServiceLineID; it has no ToString override, so it prints through
    ''' OfferType.ToString.
    ''' </summary>
    <Serializable()> _
    Public Class WirelessVoiceOfferType
        Inherits OfferType

        ' REF186
        Private m_requirementsField As String
        ''' <summary>
        ''' Plain English message abbout requirements. OPTIONAL.
        ''' </summary>
        Property Requirements() As String
            Get
                ' Free-form requirements text, Nothing until set.
                Return Me.m_requirementsField
            End Get
            Set(ByVal value As String)
                Me.m_requirementsField = value
            End Set
        End Property

        '<REF83 - WirelessVoiceOfferType>
        Private m_anytimeMinutesField As String
        Public Property AnytimeMinutes() As String
            Get
                Return Me.m_anytimeMinutesField
            End Get
            Set(value As String)
                Me.m_anytimeMinutesField = value
            End Set
        End Property

        '<REF84 - WirelessVoiceOfferType>
        Private m_offPeakMinutesField As String
        Public Property OffPeakMinutes() As String
            Get
                Return Me.m_offPeakMinutesField
            End Get
            Set(value As String)
                Me.m_offPeakMinutesField = value
            End Set
        End Property

        '<REF85 - WirelessVoiceOfferType>
        Private m_weekendMinutesField As String
        Public Property WeekendMinutes() As String
            Get
                Return Me.m_weekendMinutesField
            End Get
            Set(value As String)
                Me.m_weekendMinutesField = value
            End Set
        End Property

        '<REF86 - WirelessVoiceOfferType>
        Private m_mobileMinutesField As String
        Public Property MobileMinutes() As String
            Get
                Return Me.m_mobileMinutesField
            End Get
            Set(value As String)
                Me.m_mobileMinutesField = value
            End Set
        End Property

        '<REF87 - WirelessVoiceOfferType>
        Private m_longDistanceMinutesField As String
        Public Property LongDistanceMinutes() As String
            Get
                Return Me.m_longDistanceMinutesField
            End Get
            Set(value As String)
                Me.m_longDistanceMinutesField = value
            End Set
        End Property

        '<REF88 - WirelessVoiceOfferType>
        Private m_peakPeriodField As String
        Public Property PeakPeriod() As String
            Get
                Return Me.m_peakPeriodField
            End Get
            Set(value As String)
                Me.m_peakPeriodField = value
            End Set
        End Property

        '<REF89 - WirelessVoiceOfferType>
        Private m_additionalMinutesField As Decimal
        ''' <summary>
        ''' Decimal charges with no range check, 0 by default.
        ''' </summary>
        Public Property AdditionalMinutes() As Decimal
            Get
                Return Me.m_additionalMinutesField
            End Get
            Set(value As Decimal)
                Me.m_additionalMinutesField = value
            End Set
        End Property

        '<REF90 - WirelessVoiceOfferType>
        Private m_roamingChargeField As Decimal
        Public Property RoamingCharge() As Decimal
            Get
                Return Me.m_roamingChargeField
            End Get
            Set(value As Decimal)
                Me.m_roamingChargeField = value
            End Set
        End Property

        '<REF91 - WirelessVoiceOfferType>
        Private m_voiceMailPriceField As PriceType
        Public Property VoiceMailPrice() As PriceType
            Get
                Return Me.m_voiceMailPriceField
            End Get
            Set(value As PriceType)
                Me.m_voiceMailPriceField = value
            End Set
        End Property

        '<REF92 - WirelessVoiceOfferType>
        Private m_includesCallerIDField As Boolean
        Public Property IncludesCallerID() As Boolean
            Get
                Return Me.m_includesCallerIDField
            End Get
            Set(value As Boolean)
                Me.m_includesCallerIDField = value
            End Set
        End Property

        '<REF93 - WirelessVoiceOfferType>
        Private m_includesCallWaitingField As Boolean
        Public Property IncludesCallWaiting() As Boolean
            Get
                Return Me.m_includesCallWaitingField
            End Get
            Set(value As Boolean)
                Me.m_includesCallWaitingField = value
            End Set
        End Property

        '<REF94 - WirelessVoiceOfferType>
        Private m_includesCallerIDWithCallWaitingField As Boolean
        Public Property IncludesCallerIDWithCallWaiting() As Boolean
            Get
                Return Me.m_includesCallerIDWithCallWaitingField
            End Get
            Set(value As Boolean)
                Me.m_includesCallerIDWithCallWaitingField = value
            End Set
        End Property

        '<REF95 - WirelessVoiceOfferType>
        Private m_includesCallReturnField As Boolean
        Public Property IncludesCallReturn() As Boolean
            Get
                Return Me.m_includesCallReturnField
            End Get
            Set(value As Boolean)
                Me.m_includesCallReturnField = value
            End Set
        End Property

        '<REF96 - WirelessVoiceOfferType>
        Private m_includes3WayCallingField As Boolean
        Public Property Includes3WayCalling() As Boolean
            Get
                Return Me.m_includes3WayCallingField
            End Get
            Set(value As Boolean)
                Me.m_includes3WayCallingField = value
            End Set
        End Property

        '<REF97 - WirelessVoiceOfferType>
        Private m_internetAccessField As DetailType
        ''' <summary>
        ''' DetailType members, Nothing until set.
        ''' </summary>
        Public Property InternetAccess() As DetailType
            Get
                Return Me.m_internetAccessField
            End Get
            Set(value As DetailType)
                Me.m_internetAccessField = value
            End Set
        End Property

        '<REF98 - WirelessVoiceOfferType>
        Private m_textMessagingField As DetailType
        Public Property TextMessaging() As DetailType
            Get
                Return Me.m_textMessagingField
            End Get
            Set(value As DetailType)
                Me.m_textMessagingField = value
            End Set
        End Property


        '<REF99 - WirelessVoiceOfferType>
        Private m_directoryAssistanceField As DetailType
        Public Property DirectoryAssistance() As DetailType
            Get
                Return Me.m_directoryAssistanceField
            End Get
            Set(value As DetailType)
                Me.m_directoryAssistanceField = value
            End Set
        End Property

    End Class
#End Region

#Region "2.0 - Added for support of Data Offer type"
    ' REF8.9           ' REF10.3
    ''' Data Offer Class
    <Serializable()> _
    <DebuggerDisplay("Data Offer Type: id={OfferID} , short name {ShortName} Requirements {Requirements}")> _
    Public Class DataOfferType
        Inherits OfferType
        ''' <summary>
        ''' Same layout as DataExtensionType.ToString without the service line, and like
        ''' VideoOfferType it does not include OfferType.ToString.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(1000)
            Try
                sb.Append("<BR/><B>DataOfferType</B>:")
                If Not Me.m_uploadSpeedField Is Nothing Then
                    sb.Append("<BR/>Upload Speed: " & Me.m_uploadSpeedField.ToString)
                End If

                If Not Me.m_downloadSpeedField Is Nothing Then
                    sb.Append("<BR/>Download Speed: " & Me.m_downloadSpeedField.ToString)
                End If

                ' Email accounts, the dial-up flag and both IP counts always print, 0 or False
                ' when unset.
                sb.Append("<BR/>email accounts: " & Me.m_emailAccountsField.ToString)

                If Not Me.m_webspaceField Is Nothing Then
                    sb.Append("<BR/>Web Space: " & Me.m_webspaceField.ToString)
                End If

                sb.Append("<BR/>Dialup Access: " & Me.DialUpAccess.ToString())
                sb.Append("<BR/>Static IP Addresses: " & Me.m_staticIPAddressesField.ToString)
                sb.Append("<BR/>Dynamic IP Addresses: " & Me.m_dynamicIPAddressesField.ToString)

                If Not (Me.m_requirementsField Is Nothing) Then
                    sb.Append("<BR/>Requirements: " & Me.m_requirementsField.ToString)
                End If

                Return sb.ToString
            Catch ex As Exception
                ' REF10.2
                Debug.WriteLine(ex.ToString())
                Return sb.ToString
            End Try
        End Function
        ''' <summary>
        ''' Upload and download speeds are DataSpeedType objects, Nothing until set, and print only
        ''' when present.
        ''' </summary>
        Private m_uploadSpeedField As DataSpeedType
        Property UploadSpeed() As DataSpeedType
            Get
                Return Me.m_uploadSpeedField
            End Get
            Set(Value As DataSpeedType)
                Me.m_uploadSpeedField = Value
            End Set
        End Property

        Private m_downloadSpeedField As DataSpeedType
        Property DownloadSpeed() As DataSpeedType
            Get
                Return Me.m_downloadSpeedField
            End Get
            Set(Value As DataSpeedType)
                Me.m_downloadSpeedField = Value
            End Set
        End Property

        Private m_emailAccountsField As Integer
        Property EmailAccounts() As Integer
            Get
                Return Me.m_emailAccountsField
            End Get
            Set(Value As Integer)
                Me.m_emailAccountsField = Value
            End Set
        End Property

        Private m_webspaceField As DiskSpaceType
        Property Webspace() As DiskSpaceType
            Get
                Return Me.m_webspaceField
            End Get
            Set(Value As DiskSpaceType)
                Me.m_webspaceField = Value
            End Set
        End Property

        Private m_dialUpAccessField As Boolean
        Property DialUpAccess() As Boolean
            Get
                Return Me.m_dialUpAccessField
            End Get
            Set(Value As Boolean)
                Me.m_dialUpAccessField = Value
            End Set
        End Property

        Private m_staticIPAddressesField As Integer
        Property StaticIPAddresses() As Integer
            Get
                Return Me.m_staticIPAddressesField
            End Get
            Set(Value As Integer)
                Me.m_staticIPAddressesField = Value
            End Set
        End Property

        Private m_dynamicIPAddressesField As Integer
        Property DynamicIPAddresses() As Integer
            Get
                Return Me.m_dynamicIPAddressesField
            End Get
            Set(Value As Integer)
                Me.m_dynamicIPAddressesField = Value
            End Set
        End Property

        Private m_requirementsField As String
        ''' <summary>
        ''' Plain English message abbout offer requirements. OPTIONAL.
        ''' </summary>
        Property Requirements() As String
            Get
                Return Me.m_requirementsField
            End Get
            Set(ByVal value As String)
                Me.m_requirementsField = value
            End Set
        End Property
        ''' <summary>
        ''' Parameterless only.
        ''' </summary>
        Public Sub New()
        End Sub

    End Class
#End Region

#Region "2.0 Added for support of  Voice Offer types"

    ' REF.8.9       ' REF10.3
    ''' Voice Offer Class
    <Serializable()> _
    <DebuggerDisplay("Voice Offer Type: id={OfferID} , short name {ShortName} Requirements {Requirements}")> _
    Public Class VoiceOfferType
        Inherits OfferType
        ''' <summary>
        ''' Starts with OfferType.ToString through MyBase, so names, prices and IDs come first, then
        ''' the voice-specific lines.
        ''' </summary>
        Public Overrides Function ToString() As String
            ' The capacity of 100 is an initial size; the builder grows as the base text is
            ' appended.
            Dim sb As New System.Text.StringBuilder(100)
            Try

                ' MyBase.ToString calls the OfferType version directly, not this override again.
                sb.Append(MyBase.ToString)
                sb.Append("<BR/><B>Voice Offer Type</B>")
                If Not Me.m_longDistanceMinutesField Is Nothing Then
                    sb.Append("<BR/>Long Distance Minutes " & Me.m_longDistanceMinutesField)
                End If
                sb.Append("<BR/>Long Distance Charges: " & Me.m_longDistanceChargesField.ToString)
                If Not Me.m_voiceMailPriceField Is Nothing Then
                    sb.Append("<BR/>Voice mail price: " & Me.m_voiceMailPriceField.ToString)
                End If

                If Not Me.m_additionalLinePriceField Is Nothing Then
                    sb.Append("<BR/>Additional Line price: " & Me.m_additionalLinePriceField.ToString)
                End If
                If Not Me.m_internationalPriceField Is Nothing Then
                    sb.Append("<BR/>International price: " & Me.m_internationalPriceField.ToString)
                End If
                sb.Append("<BR/>Includes Caller ID " & Me.IncludesCallerID.ToString())
                sb.Append("<BR/>Includes Call Waiting " & Me.IncludesCallWaiting.ToString())
                sb.Append("<BR/>Includes Caller ID with Call Waiting " & Me.IncludesCallerIDWithCallWaiting.ToString())
                sb.Append("<BR/>Includes Call Return " & Me.m_includesCallReturnField.ToString())
                sb.Append("<BR/>Includes 3way calling " & Me.m_includes3WayCallingField.ToString())
                sb.Append("<BR/>Requirements: " & EntityWELRAVIOServices.Utility.DefaultString(Me.m_requirementsField))
                Return sb.ToString
            Catch ex As Exception
                ' REF10.2
                Debug.WriteLine(ex.ToString())
                Return sb.ToString
            End Try
        End Function
        ''' <summary>
        ''' Free-form requirements text, printed through DefaultString so Nothing shows empty.
        ''' </summary>
        Private m_requirementsField As String
        ''' <summary>
        ''' Plain English message abbout offer requirements. OPTIONAL.
        ''' </summary>
        Property Requirements() As String
            Get
                Return Me.m_requirementsField
            End Get
            Set(ByVal value As String)
                Me.m_requirementsField = value
            End Set
        End Property

        Private m_longDistanceMinutesField As String
        Property LongDistanceMinutes() As String
            Get
                Return Me.m_longDistanceMinutesField
            End Get
            Set(Value As String)
                Me.m_longDistanceMinutesField = Value
            End Set
        End Property

        ''' <summary>
        ''' Decimal charge, 0 when never set.
        ''' </summary>
        Private m_longDistanceChargesField As Decimal
        Property LongDistanceCharges() As Decimal
            Get
                Return Me.m_longDistanceChargesField
            End Get
            Set(Value As Decimal)
                Me.m_longDistanceChargesField = Value
            End Set
        End Property

        ''' <summary>
        ''' The three PriceType members each render as a full HTML table when set.
        ''' </summary>
        Private m_voiceMailPriceField As PriceType
        Property VoiceMailPrice() As PriceType
            Get
                Return Me.m_voiceMailPriceField
            End Get
            Set(Value As PriceType)
                Me.m_voiceMailPriceField = Value
            End Set
        End Property

        Private m_internationalPriceField As PriceType
        Property InternationalPrice() As PriceType
            Get
                Return Me.m_internationalPriceField
            End Get
            Set(Value As PriceType)
                Me.m_internationalPriceField = Value
            End Set
        End Property

        Private m_additionalLinePriceField As PriceType
        Property AdditionalLinePrice() As PriceType
            Get
                Return Me.m_additionalLinePriceField
            End Get
            Set(Value As PriceType)
                Me.m_additionalLinePriceField = Value
            End Set
        End Property

        Private m_includesCallerIDField As Boolean
        Property IncludesCallerID() As Boolean
            Get
                Return Me.m_includesCallerIDField
            End Get
            Set(Value As Boolean)
                Me.m_includesCallerIDField = Value
            End Set
        End Property

        Private m_includesCallWaitingField As Boolean
        Property IncludesCallWaiting() As Boolean
            Get
                Return Me.m_includesCallWaitingField
            End Get
            Set(Value As Boolean)
                Me.m_includesCallWaitingField = Value
            End Set
        End Property

        Private m_includesCallerIDWithCallWaitingField As Boolean
        Property IncludesCallerIDWithCallWaiting() As Boolean
            Get
                Return Me.m_includesCallerIDWithCallWaitingField
            End Get
            Set(ByVal Value As Boolean)
                Me.m_includesCallerIDWithCallWaitingField = Value
            End Set
        End Property

        Private m_includesCallReturnField As Boolean
        Property IncludesCallReturn() As Boolean
            Get
                Return Me.m_includesCallReturnField
            End Get
            Set(Value As Boolean)
                Me.m_includesCallReturnField = Value
            End Set
        End Property

        Private m_includes3WayCallingField As Boolean
        Property Includes3WayCalling() As Boolean
            Get
                Return Me.m_includes3WayCallingField
            End Get
            Set(Value As Boolean)
                Me.m_includes3WayCallingField = Value
            End Set
        End Property

        ''' <summary>
        ''' Parameterless only.
        ''' </summary>
        Public Sub New()
        End Sub

    End Class
#End Region

    ' <REF4 - QueryOffersResultsDiscountType>
    <Serializable()> _
    <DebuggerDisplay("Discount: ID {DiscountID} Offer ID {OfferID} Amount {Amount} OfferType {OfferType.ToString()}")> _
    Public Class DiscountTypeQueryOffers

        ''' <summary>
        ''' Offer ID always prints, empty when unset; discount ID and description only when set;
        ''' amount, offer type and frequency always; then one Requires line per required offer type.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(1000)
            Try

                sb.Append("<BR/>DiscountTypeQueryOffer")
                sb.Append("<BR/>Offer ID : " & EntityWELRAVIOServices.Utility.DefaultString(Me.m_offerIDField))
                ' A Nothing discount ID omits the line entirely.
                If Not (Me.m_discountIDField Is Nothing) Then
                    sb.Append("<BR/>Discount ID: " & Me.m_discountIDField)
                End If

                If Not Me.m_descriptionField Is Nothing Then
                    sb.Append("<BR/>Description: " & Me.m_descriptionField)
                End If

                ' Amount, offer type and frequency have no Nothing state, so they always print;
                ' the two enums show member names.
                sb.Append("<BR/>amount: " & Me.m_amountField.ToString)
                sb.Append("<BR/>offer type: " & Me.m_offerTypeField.ToString)
                sb.Append("<BR/>frequency: " & Me.m_frequencyField.ToString)

                If Not Me.m_requiresField Is Nothing Then
                    For ii As Integer = 0 To Me.m_requiresField.Length - 1
                        ' With Requires {m_Data, m_Voice} this adds "Requires : m_Data" and
                        ' "Requires : m_Voice".
                        sb.Append("<BR/>Requires : " & Me.m_requiresField(ii).ToString)
                    Next
                End If

                Return sb.ToString
            Catch ex As Exception
                Return sb.ToString
            End Try
        End Function

        ''' <summary>
        ''' Offer types this discount lists as required; Nothing means none listed.
        ''' </summary>
        Private m_requiresField() As OfferTypeEnum
        Property Requires() As OfferTypeEnum()
            Get
                Return Me.m_requiresField
            End Get
            Set(value As OfferTypeEnum())
                Me.m_requiresField = value
            End Set
        End Property

        Private m_discountIDField As String
        Property DiscountID() As String
            Get
                Return Me.m_discountIDField
            End Get
            Set(Value As String)
                Me.m_discountIDField = Value
            End Set
        End Property
        Private m_offerTypeField As OfferTypeEnum
        Property OfferType() As OfferTypeEnum
            Get
                Return Me.m_offerTypeField
            End Get
            Set(value As OfferTypeEnum)
                Me.m_offerTypeField = value
            End Set
        End Property
        Private m_frequencyField As PriceFrequencyEnum
        Property Frequency() As PriceFrequencyEnum
            Get
                Return Me.m_frequencyField
            End Get
            Set(value As PriceFrequencyEnum)
                Me.m_frequencyField = value
            End Set
        End Property
        Private m_amountField As Decimal
        Property Amount() As Decimal
            Get
                Return Me.m_amountField
            End Get
            Set(value As Decimal)
                Me.m_amountField = value
            End Set
        End Property
        Private m_descriptionField As String
        Property Description() As String
            Get
                Return Me.m_descriptionField
            End Get
            Set(Value As String)
                Me.m_descriptionField = Value
            End Set
        End Property
        Private m_offerIDField As String
        Property OfferID() As String
            Get
                Return m_offerIDField
            End Get
            Set(Value As String)
                Me.m_offerIDField = Value
            End Set
        End Property
        ''' <summary>
        ''' Parameterless form leaves OfferType m_Data, Frequency m_Once and Amount 0.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Six-argument form sets everything except OfferID.
        ''' </summary>
        Public Sub New(ByVal requires() As OfferTypeEnum, ByVal discountID As String, ByVal offerType As OfferTypeEnum, ByVal frequency As PriceFrequencyEnum, ByVal amount As Decimal, ByVal description As String)
            Me.Requires = requires
            Me.DiscountID = discountID
            Me.OfferType = offerType
            Me.Frequency = frequency
            Me.Amount = amount
            Me.Description = description
        End Sub

        Public Sub New(ByVal requires() As OfferTypeEnum, ByVal discountID As String, ByVal offerType As OfferTypeEnum, ByVal frequency As PriceFrequencyEnum, ByVal amount As Decimal, ByVal description As String, ByVal offerID As String)
            ' Adds OfferID after running the six-argument form.
            Me.New(requires, discountID, offerType, frequency, amount, description)
            Me.m_offerIDField = offerID
        End Sub
    End Class
#End Region
#End Region

#Region "3.2 Offer Schedule Install"
    '                   <Remarks/> - OfferSchedInstal
    <Serializable()> _
    <DebuggerDisplay("WELRAVIOScheduleInstallRequest: Tracking ID {TrackingID}, {OfferOrder.Count} ScheduleInstall Orders")> _
    Public Class WELRAVIOScheduleInstallRequest
        Inherits ProviderRequests
        Implements IProviderParameters
        ''' <summary>
        ''' No Try block; prints the three identifiers, then one line per install order.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(1000)
            sb.Append("<B>WELRAVIOScheduleInstallRequest</B><BR/>")

            sb.Append("Tracking ID :" & Me.m_trackingID.ToString & "<BR/>")
            sb.Append("MSO ID :" & Me.m_mSOID.ToString & "<BR/>")
            sb.Append("Address ID :" & Me.m_addressID.ToString & "<BR/>")
            ' A Nothing order list skips the loop.
            If Not Me.m_offerOrder Is Nothing Then

                ' OfferOrderTypeWELRAVIOScheduleInstall has no ToString override, so each order
                ' prints as its type name,
                ' DraviVio.CommonEntities.Library.EntityWELRAVIOServices+OfferOrderTypeWELRAVIOScheduleInstall.
                For Each s As OfferOrderTypeWELRAVIOScheduleInstall In Me.m_offerOrder
                    sb.Append(s.ToString & "<BR/>")
                Next


            End If
            Return sb.ToString
        End Function
        ''' <summary>
        ''' Read-only; the list comes from the constructor but can still be changed through the
        ''' returned reference.
        ''' </summary>
        Private m_offerOrder As List(Of OfferOrderTypeWELRAVIOScheduleInstall)
        ReadOnly Property OfferOrder() As List(Of OfferOrderTypeWELRAVIOScheduleInstall)
            Get
                Return Me.m_offerOrder
            End Get

        End Property
        Private m_trackingID As Integer
        ReadOnly Property TrackingID() As Integer
            Get
                Return Me.m_trackingID
            End Get

        End Property
        Private m_mSOID As Integer
        ReadOnly Property MSOID() As Integer
            Get
                Return Me.m_mSOID
            End Get

        End Property
        Private m_addressID As String
        ReadOnly Property AddressID() As String
            Get
                Return Me.m_addressID
            End Get

        End Property
        ''' <summary>
        ''' The only constructor.
        ''' </summary>
        Sub New(ByVal offerOrder As List(Of OfferOrderTypeWELRAVIOScheduleInstall), ByVal trackingID As Integer, ByVal mSOID As Integer, ByVal addressID As String)
            Me.m_offerOrder = offerOrder
            Me.m_trackingID = trackingID
            Me.m_mSOID = mSOID
            Me.m_addressID = addressID

        End Sub

    End Class


    ''' <summary>
    ''' Schedule install response: tracking data and confirmation windows are fixed by a
    ''' constructor, Results can also be set.
    ''' </summary>
    <Serializable()> _
    <DebuggerDisplay("WELRAVIOScheduleInstallResponse: {DisplayFunc}")> _
    Public Class WELRAVIOScheduleInstallResponse
        Inherits ProviderResults
        Implements IProviderResults
        ''' <summary>
        ''' Set only by a constructor, except m_Results, which also has a setter.
        ''' </summary>
        Private m_trackingID As Integer
        Private m_mSOID As Integer
        Private m_addressID As String
        Private m_installWindowConfirmation As List(Of InstallWindowConfirmationType)
        Private m_Results As Result
        ''' <summary>
        ''' Prints tracking, MSO and address IDs, then each confirmation through
        ''' InstallWindowConfirmationType.ToString.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(1000)
            sb.Append("<B>WELRAVIOScheduleInstallResponse</B><BR/>")
            sb.Append("Tracking ID : " & Me.m_trackingID.ToString & "<BR/>")
            sb.Append("MSO ID : " & Me.m_mSOID.ToString & "<BR/>")
            sb.Append("Address ID : " & Me.m_addressID.ToString & "<BR/>")

            For Each s As InstallWindowConfirmationType In Me.m_installWindowConfirmation
                sb.Append("Install Window Confirmation : " & s.ToString() & "<BR/>")
            Next

            Return sb.ToString
        End Function

        ''' <summary>
        ''' Feeds the DebuggerDisplay; returns ExceptionMessage when the inherited Exception flag is
        ''' set, otherwise the result, tracking ID and the number of confirmation windows.
        ''' </summary>
        Public ReadOnly Property DisplayFunc() As String
            Get
                If Me.Exception Then
                    Return "Exception: " & ExceptionMessage
                End If

                Return m_Results.ToString & ",  Tracking ID " & Me.m_trackingID.ToString & Me.m_installWindowConfirmation.Count & " Confirmation Windows."
            End Get
        End Property

        ' REF: 69
        Property Results() As Result
            Get
                Return Me.m_Results
            End Get
            Set(ByVal Value As Result)
                Me.m_Results = Value
            End Set
        End Property

        ReadOnly Property TrackingID() As Integer
            Get
                Return Me.m_trackingID
            End Get

        End Property
        ReadOnly Property MSOID() As Integer
            Get
                Return Me.m_mSOID
            End Get

        End Property
        ReadOnly Property AddressID() As String
            Get
                Return Me.m_addressID
            End Get

        End Property
        ReadOnly Property InstallWindowConfirmation() As List(Of InstallWindowConfirmationType)
            Get
                Return Me.m_installWindowConfirmation
            End Get
        End Property
        ''' <summary>
        ''' Four-argument form leaves Results Nothing.
        ''' </summary>
        Public Sub New(ByVal installWindowConfirmation As List(Of InstallWindowConfirmationType), ByVal trackingID As Integer, ByVal mSOID As Integer, ByVal addressID As String)
            Me.m_installWindowConfirmation = installWindowConfirmation
            Me.m_trackingID = trackingID
            Me.m_mSOID = mSOID
            Me.m_addressID = addressID

        End Sub
        Sub New(ByVal installWindowConfirmation As List(Of InstallWindowConfirmationType), ByVal trackingID As Integer, ByVal mSOID As Integer, ByVal addressID As String, ByVal pobjResults As Result)
            ' Chains to the four-argument form through MyClass.New, then sets Results.
            MyClass.New(installWindowConfirmation, trackingID, mSOID, addressID)
            Me.m_Results = pobjResults
        End Sub

        ''' <summary>
        ''' Parameterless form leaves all members Nothing or 0.
        ''' </summary>
        Public Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' Install scheduling line for one offer: Items holds string values and ItemsElementName holds
    ''' ItemsChoiceType values beside them. The constructors store both lists as given and do not
    ''' check that their lengths match.
    ''' </summary>
    <Serializable()> _
    <DebuggerDisplay("Offer Sched Install: Offer ID {OfferID}, {Items.Count} Items")> _
    Public Class OfferOrderTypeWELRAVIOScheduleInstall
        ''' <summary>
        ''' String values stored as the caller's list.
        ''' </summary>
        Private m_itemsField As List(Of String)
        Public Property Items() As List(Of String)
            Get
                Return Me.m_itemsField
            End Get
            Set(value As List(Of String))
                Me.m_itemsField = value
            End Set
        End Property
        ''' <summary>
        ''' ItemsChoiceType values, InstallRequest or InstallWindowID, kept as a separate list next
        ''' to Items.
        ''' </summary>
        Private m_itemsElementNameField As List(Of ItemsChoiceType)
        Property ItemsElementName() As List(Of ItemsChoiceType)
            Get
                Return m_itemsElementNameField
            End Get
            Set(value As List(Of ItemsChoiceType))
                Me.m_itemsElementNameField = value
            End Set
        End Property
        Private m_offerIDField As String
        Property OfferID() As String
            Get
                Return Me.m_offerIDField
            End Get
            Set(Value As String)
                Me.m_offerIDField = Value
            End Set
        End Property

        ''' <summary>
        ''' Service line ID, set only by the five-argument constructor or its setter.
        ''' </summary>
        Private m_serviceLineIDField As String
        Public Property ServiceLineID() As String
            Get
                Return Me.m_serviceLineIDField
            End Get
            Set(ByVal Value As String)
                Me.m_serviceLineIDField = Value
            End Set
        End Property
        ''' <summary>
        ''' Order confirmation ID, set by both constructors.
        ''' </summary>
        Private orderConfirmationIDField As String
        Property OrderConfirmationID() As String
            Get
                Return Me.orderConfirmationIDField
            End Get
            Set(Value As String)
                Me.orderConfirmationIDField = Value
            End Set
        End Property
        ''' <summary>
        ''' Sets the lists through their properties and the two IDs straight into their fields;
        ''' ServiceLineID stays Nothing.
        ''' </summary>
        Sub New(ByVal items As List(Of String), ByVal itemsElementName As List(Of ItemsChoiceType), ByVal offerID As String, ByVal orderConfirmationID As String)
            Me.Items = items
            Me.ItemsElementName = itemsElementName
            Me.m_offerIDField = offerID
            Me.orderConfirmationIDField = orderConfirmationID
        End Sub
        Public Sub New(ByVal items As List(Of String), ByVal itemsElementName As List(Of ItemsChoiceType), ByVal offerID As String, ByVal orderConfirmationID As String, ByVal pstrServiceLineID As String)
            ' Chains to the four-argument form, then sets ServiceLineID.
            MyClass.New(items, itemsElementName, offerID, orderConfirmationID)
            Me.ServiceLineID = pstrServiceLineID
        End Sub
    End Class

    ''' <summary>
    ''' Confirmation of one install window: offer, confirmation ID, window ID, message and service
    ''' line.
    ''' </summary>
    <Serializable()> _
    <DebuggerDisplay("Install Window Confirmation: Offer ID: {OfferID} Install Confirmation ID: {InstallConfirmationID} install Window ID: {InstallWindowID} Message: {FollowUpMessage} ServiceLine  ID: {ServiceLineID}")> _
    Public Class InstallWindowConfirmationType
        ''' <summary>
        ''' Each field follows its label, and Nothing values concatenate as empty, so a confirmation
        ''' with no service line ends with "&lt;BR/&gt;ServiceLine  ID: ".
        ''' </summary>
        Public Overrides Function ToString() As String
            Return "<BR/>Offer ID: " & Me.offerIDField & "<BR/>Install Confirmation ID: " & Me.installConfirmationIDField & "<BR/>install Window ID: " & Me.installWindowIDField & "<BR/>Message: " & Me.followUpMessageField & "<BR/>ServiceLine  ID: " & Me.serviceLineIDField
        End Function
        Private offerIDField As String
        Public Property OfferID() As String
            Get
                Return Me.offerIDField
            End Get
            Set(ByVal Value As String)
                Me.offerIDField = Value
            End Set
        End Property
        Private installConfirmationIDField As String
        Public Property InstallConfirmationID() As String
            Get
                Return Me.installConfirmationIDField
            End Get
            Set(ByVal Value As String)
                Me.installConfirmationIDField = Value
            End Set
        End Property
        Private installWindowIDField As String
        Public Property InstallWindowID() As String
            Get
                Return Me.installWindowIDField
            End Get
            Set(ByVal Value As String)
                Me.installWindowIDField = Value
            End Set
        End Property
        Private followUpMessageField As String
        Public Property FollowUpMessage() As String
            Get
                Return Me.followUpMessageField
            End Get
            Set(ByVal Value As String)
                Me.followUpMessageField = Value
            End Set
        End Property
        Private serviceLineIDField As String
        Public Property ServiceLineID() As String
            Get
                Return Me.serviceLineIDField
            End Get
            Set(ByVal Value As String)
                Me.serviceLineIDField = Value
            End Set
        End Property
        ''' <summary>
        ''' Four-argument form leaves ServiceLineID Nothing.
        ''' </summary>
        Sub New(ByVal offerID As String, ByVal installConfirmationID As String, ByVal installWindowID As String, ByVal followUpMessage As String)
            Me.OfferID = offerID
            Me.InstallConfirmationID = installConfirmationID
            Me.InstallWindowID = installWindowID
            Me.FollowUpMessage = followUpMessage

        End Sub
        Sub New(ByVal offerID As String, ByVal installConfirmationID As String, ByVal installWindowID As String, ByVal followUpMessage As String, ByVal serviceLineID As String)
            ' Chains to the four-argument form, then writes the service line into its field.
            MyClass.New(offerID, installConfirmationID, installWindowID, followUpMessage)
            Me.serviceLineIDField = serviceLineID
        End Sub
    End Class

    ''' <summary>
    ''' Install window with an ID, a date and start and end times, all held as strings.
    ''' </summary>
    <Serializable()> _
    <DebuggerDisplay("InstallWindowType: ID={installWindowIDField}, Date={dateField}, Start/End={StartTime}/{EndTime} ")> _
    Public Class InstallWindowType

        ''' <summary>
        ''' One-row table of ID, date and start/end; with start "08:00" and end "12:00" the last
        ''' cell reads "StartEnd: 08:00/12:00".
        ''' </summary>
        Public Overrides Function ToString() As String
            Return "<table><tr><td colspan=3>Install Window</td></tr><tr><td>ID: " & Me.installWindowIDField & "</td><td>Date: " & Me.dateField & "</td><td>StartEnd: " & Me.startTimeField & "/" & Me.endTimeField & "</td></tr></table>"
        End Function
        Private installWindowIDField As String
        Public Property InstallWindowID() As String
            Get
                Return Me.installWindowIDField
            End Get
            Set(ByVal Value As String)
                Me.installWindowIDField = Value
            End Set
        End Property
        Private dateField As String
        ''' <summary>
        ''' Date is kept as a String, not parsed; the property name is bracketed because Date is a
        ''' VB keyword.
        ''' </summary>
        Public Property [Date]() As String
            Get
                Return Me.dateField
            End Get
            Set(ByVal Value As String)
                Me.dateField = Value
            End Set
        End Property
        Private startTimeField As String
        Public Property StartTime() As String
            Get
                Return Me.startTimeField
            End Get
            Set(ByVal Value As String)
                Me.startTimeField = Value
            End Set
        End Property
        Private endTimeField As String
        Public Property EndTime() As String
            Get
                Return Me.endTimeField
            End Get
            Set(ByVal Value As String)
                Me.endTimeField = Value
            End Set
        End Property
        ''' <summary>
        ''' The only constructor; it writes the four strings into their fields.
        ''' </summary>
        Public Sub New(ByVal installWindowID As String, ByVal installDate As String, ByVal startTime As String, ByVal endTime As String)
            Me.installWindowIDField = installWindowID
            Me.dateField = installDate
            Me.startTimeField = startTime
            Me.endTimeField = endTime
        End Sub
    End Class

    ''' <summary>
    ''' Order confirmation for one offer, with its install windows.
    ''' </summary>
    <Serializable()> _
    <DebuggerDisplay("ConfirmationType: Offer ID {offerIDField}, ConfirmationID {orderConfirmationIDField}, {installWindowField.Count} Install Windows}")> _
    Public Class ConfirmationType
        ''' <summary>
        ''' Prints offer, confirmation ID and message, then the install windows section only when
        ''' the list is set.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(500)
            sb.Append("<h4>Confirmations</h4><br/>")
            sb.Append("Offer ID :" & Me.offerIDField & "<br/>")
            sb.Append("Order Confirmation ID :" & Me.orderConfirmationIDField & "<br/>")
            sb.Append("Message: " & Me.followUpMessageField & "<br/>")

            ' A Nothing window list omits the whole Install Windows heading.
            If Not Me.installWindowField Is Nothing Then
                sb.Append("<B>Install Windows</B><BR/>")

                For i As Integer = 0 To Me.installWindowField.Count - 1
                    ' Each InstallWindowType renders as its own small table.
                    sb.Append("Install Window : " & Me.installWindowField(i).ToString & "<br/>")
                Next
            End If
            Return sb.ToString
        End Function
        Private installWindowField As List(Of InstallWindowType)
        Public Property InstallWindow() As List(Of InstallWindowType)
            Get
                Return Me.installWindowField
            End Get
            Set(ByVal Value As List(Of InstallWindowType))
                Me.installWindowField = Value
            End Set
        End Property
        Private offerIDField As String
        Public Property OfferID() As String
            Get
                Return Me.offerIDField
            End Get
            Set(ByVal Value As String)
                Me.offerIDField = Value
            End Set
        End Property
        ''' <summary>
        ''' ServiceLineID is not printed by ToString.
        ''' </summary>
        Private serviceLineIDField As String
        Public Property ServiceLineID() As String
            Get
                Return Me.serviceLineIDField
            End Get
            Set(ByVal Value As String)
                Me.serviceLineIDField = Value
            End Set
        End Property
        Private orderConfirmationIDField As String
        Public Property OrderConfirmationID() As String
            Get
                Return Me.orderConfirmationIDField
            End Get
            Set(ByVal Value As String)
                Me.orderConfirmationIDField = Value
            End Set
        End Property
        Private followUpMessageField As String
        Public Property FollowUpMessage() As String
            Get
                Return Me.followUpMessageField
            End Get
            Set(ByVal Value As String)
                Me.followUpMessageField = Value
            End Set
        End Property
        ''' <summary>
        ''' Four-argument form leaves ServiceLineID Nothing.
        ''' </summary>
        Public Sub New(ByVal installWindow As List(Of InstallWindowType), ByVal offerID As String, ByVal orderConfirmationID As String, ByVal followUpMessage As String)
            Me.installWindowField = installWindow
            Me.offerIDField = offerID
            Me.orderConfirmationIDField = orderConfirmationID
            Me.followUpMessageField = followUpMessage
        End Sub
        Public Sub New(ByVal installWindow As List(Of InstallWindowType), ByVal offerID As String, ByVal orderConfirmationID As String, ByVal followUpMessage As String, ByVal serviceLineID As String)
            ' Chains to the four-argument form, then writes the service line into its field.
            MyClass.New(installWindow, offerID, orderConfirmationID, followUpMessage)
            Me.serviceLineIDField = serviceLineID
        End Sub
    End Class
#End Region

#Region "3.5 Customizations - AuthRequest :(B2G56Service) Start"

    '<REF1 - AuthRequest>
    <Serializable()> _
    <DebuggerDisplay("WELRAVIO Auth Request: Tracking ID={TrackingID}, Name= {FirstName} {LastName}, SSN={SocialSecurityNumber}, SSN4={SSN4}")> _
    Public Class WELRAVIOAuthenticateRequest
        Inherits ProviderRequests
        Implements IProviderParameters
        ''' <summary>
        ''' Prints identifiers, the new-customer flag, name and phone, the service address when set,
        ''' the card, date of birth, licence details, both SSN values and each auth field input.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(500)
            Try

                sb.Append("<BR/>WELRAVIOAuthenticateRequest")
                ' Both Integer IDs print as digits, 0 when unset.
                sb.Append("<BR/>Tracking ID: " & Me.m_trackingID.ToString())
                sb.Append("<BR/>Tracking ID: " & Me.m_mSOID.ToString())
                sb.Append("<BR/>New Customer: " & Me.m_newCustomer.ToString)

                sb.Append("<BR/>First Name: " & EntityWELRAVIOServices.Utility.DefaultString(Me.FirstName))
                sb.Append("<BR/>last Name: " & EntityWELRAVIOServices.Utility.DefaultString(Me.LastName))
                sb.Append("<BR/>Service Address Phone: " & EntityWELRAVIOServices.Utility.DefaultString(Me.ServiceAddressPhone))

                ' ServiceAddress is an UnparsedUSAddressType, whose ToString prints every label
                ' even when empty.
                If Not Me.ServiceAddress Is Nothing Then
                    sb.Append("<BR/>Service Address: " & Me.ServiceAddress.ToString())
                End If

                ' CreditCardType has no ToString override, so this line shows the type name rather
                ' than card details.
                sb.Append("<BR/>Credit Card: " & Me.CreditCard.ToString())

                ' ToLongDateString formats with the current culture; an unset date prints the
                ' year-1 default.
                sb.Append("<BR/>Date of Birth: " & Me.m_DateOfBirth.ToLongDateString())
                sb.Append("<BR/>Drivers License: " & EntityWELRAVIOServices.Utility.DefaultString(Me.DriversLicense))
                sb.Append("<BR/>Drivers License State: " & EntityWELRAVIOServices.Utility.DefaultString(Me.DriversLicenseState))
                sb.Append("<BR/>SSN: " & EntityWELRAVIOServices.Utility.DefaultString(Me.SocialSecurityNumber))
                sb.Append("<BR/>SSN4: " & EntityWELRAVIOServices.Utility.DefaultString(Me.SSN4))

                ' Each input renders as its ID and value through WELRAVIOAuthFieldInput.ToString.
                If Not Me.AuthFieldInput Is Nothing Then
                    ' Index loop over the list in order.
                    For ii As Integer = 0 To Me.AuthFieldInput.Count - 1
                        sb.Append("<BR/>Auth Field Input: " & Me.AuthFieldInput(ii).ToString())
                    Next
                End If

                Return sb.ToString
            Catch ex As Exception
                '  REF10.2
                Return sb.ToString
            End Try
        End Function

        ''NOTE: This is an Injection Point for Customer Code

        Private m_AuthFieldInput As List(Of WELRAVIOAuthFieldInput) = New List(Of WELRAVIOAuthFieldInput)
        ''' <summary>
        ''' AuthFieldInput starts as an empty list, so a request built with the parameterless
        ''' constructor can be added to straight away; the full constructor replaces it with the
        ''' caller's list.
        ''' </summary>
        Public Property AuthFieldInput() As List(Of WELRAVIOAuthFieldInput)
            Get
                Return Me.m_AuthFieldInput
            End Get
            Set(ByVal value As List(Of WELRAVIOAuthFieldInput))
                Me.m_AuthFieldInput = value
            End Set
        End Property


        Private m_trackingID As Integer
        Property TrackingID() As Integer
            Get
                Return Me.m_trackingID
            End Get
            Set(ByVal value As Integer)
                Me.m_trackingID = value
            End Set
        End Property
        Private m_mSOID As Integer
        Property MSOID() As Integer
            Get
                Return Me.m_mSOID
            End Get
            Set(ByVal value As Integer)
                Me.m_mSOID = value
            End Set
        End Property

        ''' <summary>
        ''' New-customer flag, False by default.
        ''' </summary>
        Private m_newCustomer As Boolean
        Property NewCustomer() As Boolean
            Get
                Return Me.m_newCustomer
            End Get
            Set(ByVal value As Boolean)
                Me.m_newCustomer = value
            End Set
        End Property

        ''' <summary>
        ''' ServiceAddress also starts as a new empty object for the parameterless path.
        ''' </summary>
        Private m_ServiceAddress As UnparsedUSAddressType = New UnparsedUSAddressType()
        Property ServiceAddress() As UnparsedUSAddressType
            Get
                Return Me.m_ServiceAddress
            End Get
            Set(ByVal value As UnparsedUSAddressType)
                Me.m_ServiceAddress = value
            End Set
        End Property

        Private m_firstName As String
        Property FirstName() As String
            Get
                Return Me.m_firstName
            End Get
            Set(ByVal value As String)
                Me.m_firstName = value
            End Set
        End Property


        Private m_lastName As String
        Property LastName() As String
            Get
                Return Me.m_lastName
            End Get
            Set(ByVal value As String)
                Me.m_lastName = value
            End Set
        End Property

        Private m_serviceAddressPhone As String
        Property ServiceAddressPhone() As String
            Get
                Return Me.m_serviceAddressPhone
            End Get
            Set(ByVal value As String)
                Me.m_serviceAddressPhone = value
            End Set
        End Property


        ''' <summary>
        ''' CreditCard starts as a new CreditCardType with Name m_Visa and all strings Nothing.
        ''' </summary>
        Private m_creditCard As CreditCardType = New CreditCardType()
        Property CreditCard() As CreditCardType
            Get
                Return Me.m_creditCard
            End Get
            Set(ByVal value As CreditCardType)
                Me.m_creditCard = value
            End Set
        End Property

        ''' <summary>
        ''' Date value type; 1 January of year 1 when never set, as there is no Specified flag.
        ''' </summary>
        Private m_DateOfBirth As Date
        Property DateOfBirth() As Date
            Get
                Return Me.m_DateOfBirth
            End Get
            Set(ByVal value As Date)
                Me.m_DateOfBirth = value
            End Set
        End Property
        Private m_DriversLicense As String
        Property DriversLicense() As String
            Get
                Return Me.m_DriversLicense
            End Get
            Set(ByVal value As String)
                Me.m_DriversLicense = value
            End Set
        End Property

        Private m_DriversLicenseState As String
        Property DriversLicenseState() As String
            Get
                Return Me.m_DriversLicenseState
            End Get
            Set(ByVal value As String)
                Me.m_DriversLicenseState = value
            End Set
        End Property

        ''' <summary>
        ''' Full SSN and last-four value are separate strings with no check that they agree.
        ''' </summary>
        Private m_SocialSecurityNumber As String
        Property SocialSecurityNumber() As String
            Get
                Return Me.m_SocialSecurityNumber
            End Get
            Set(ByVal value As String)
                Me.m_SocialSecurityNumber = value
            End Set
        End Property

        Private m_SSN4 As String
        Property SSN4() As String
            Get
                Return Me.m_SSN4
            End Get
            Set(ByVal value As String)
                Me.m_SSN4 = value
            End Set
        End Property
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Full constructor writes every field directly and replaces the three initial objects with
        ''' the arguments, which may be Nothing.
        ''' </summary>
        Public Sub New(ByVal pintTrackingID As Integer, ByVal pintMSOID As Integer, ByVal pblnNewCustomer As Boolean, ByVal pstrFirstName As String, ByVal pstrLastName As String, ByVal pstrServiceAddressPhone As String, ByVal pobjServiceAddress As UnparsedUSAddressType, _
                       ByVal pobjCreditCard As CreditCardType, ByVal pdtDateOfBirth As Date, ByVal pstrDriversLicense As String, ByVal pstrDriversLicenseState As String, ByVal pstrSocialSecurityNumber As String, ByVal pstrSSN4 As String, ByVal pstrAuthFieldInput As List(Of WELRAVIOAuthFieldInput))
            Me.m_trackingID = pintTrackingID
            Me.m_mSOID = pintMSOID
            Me.m_newCustomer = pblnNewCustomer
            Me.m_firstName = pstrFirstName
            Me.m_lastName = pstrLastName
            Me.m_serviceAddressPhone = pstrServiceAddressPhone
            Me.m_ServiceAddress = pobjServiceAddress
            Me.m_creditCard = pobjCreditCard
            Me.m_DateOfBirth = pdtDateOfBirth
            Me.m_DriversLicense = pstrDriversLicense
            Me.m_DriversLicenseState = pstrDriversLicenseState
            Me.m_SocialSecurityNumber = pstrSocialSecurityNumber
            Me.m_SSN4 = pstrSSN4
            Me.m_AuthFieldInput = pstrAuthFieldInput
        End Sub

    End Class


    ''' <summary>
    ''' Answer to one custom authentication field, an ID and a value.
    ''' </summary>
    <Serializable()> _
    <DebuggerDisplay("WELRAVIO Auth Fld Input: ID={ID}, Value={Value}")> _
    Public Class WELRAVIOAuthFieldInput

        ''' <summary>
        ''' With ID "7" and Value "1" returns "AuthFieldInput ID : 7 Value: 1"; Nothing values print
        ''' empty.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return "AuthFieldInput ID : " & EntityWELRAVIOServices.Utility.DefaultString(Me.m_IDField) & " Value: " & EntityWELRAVIOServices.Utility.DefaultString(Me.m_valueField)
        End Function


        ''' <summary>
        ''' No constructor, so ID and Value start as Nothing and are filled through the properties.
        ''' </summary>
        Private m_IDField As String
        ''' <summary>
        '''   REQUIRED. ID. Its value should correspond to one of the Customer Auth field 
        '''   IDs. Please get Customer Auth field definition from B2G30 DTT web method and
        '''   then use it here.. 
        ''' </summary>
        Property ID() As String
            Get
                Return Me.m_IDField
            End Get
            Set(Value As String)
                Me.m_IDField = Value
            End Set
        End Property

        Private m_valueField As String
        ''' <summary>
        '''   REQUIRED. Value field based on name of field in AuthField obtained from B2G30.  
        '''  For boolean fields please use 0 (false) or 1 (true) for Value. 
        '''  Please get Customer Auth field definition from B2G30 service and then pass the 
        ''' appropriate information here.. 
        ''' </summary>
        Property Value() As String
            Get
                Return Me.m_valueField
            End Get
            Set(Value As String)
                Me.m_valueField = Value
            End Set
        End Property

    End Class
    '<REF1 - AuthFieldQuestion>
    <Serializable()> _
    <DebuggerDisplay("WELRAVIO Auth Fld Input: ID={ID}, Value={Value}")> _
    Public Class WELRAVIOAuthQuestion

        ''' <summary>
        ''' Same fields and the same output format as WELRAVIOAuthFieldInput.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return "AuthFieldInput ID : " & EntityWELRAVIOServices.Utility.DefaultString(Me.m_IDField) & " Value: " & EntityWELRAVIOServices.Utility.DefaultString(Me.m_valueField)
        End Function


        ''' <summary>
        ''' No constructor, so ID and Value start as Nothing and are filled through the properties.
        ''' </summary>
        Private m_IDField As String
        ''' <summary>
        '''   REQUIRED. ID. Its value should correspond to one of the Customer Auth field 
        '''   IDs. Please get Customer Auth field definition from B2G30 DTT web method and
        '''   then use it here.. 
        ''' </summary>
        Property ID() As String
            Get
                Return Me.m_IDField
            End Get
            Set(Value As String)
                Me.m_IDField = Value
            End Set
        End Property

        Private m_valueField As String
        ''' <summary>
        '''   REQUIRED. Value field based on name of field in AuthField obtained from B2G30.  
        '''  For boolean fields please use 0 (false) or 1 (true) for Value. 
        '''  Please get Customer Auth field definition from B2G30 service and then pass the 
        ''' appropriate information here.. 
        ''' </summary>
        Property Value() As String
            Get
                Return Me.m_valueField
            End Get
            Set(Value As String)
                Me.m_valueField = Value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Authenticate response: result, tracking ID and MSO ID, all read-only.
    ''' </summary>
    <Serializable()> _
    <DebuggerDisplay("WELRAVIO Auth Response: Results={AuthenticateResults.ToString()}, Tracking ID={TrackingID}")> _
    Public Class WELRAVIOAuthenticateResponse
        Inherits ProviderResults
        Implements IProviderResults

        Private m_Results As Result
        Private m_trackingID As Integer
        Private m_mSOID As Integer

        ''' <summary>
        ''' Read-only and set only by the three-argument constructor, so the parameterless form
        ''' leaves it Nothing and ToString then skips it.
        ''' </summary>
        Public ReadOnly Property AuthenticateResults() As Result
            Get
                Return m_Results
            End Get
        End Property
        ''' <summary>
        ''' Prints tracking and MSO IDs, then the result only when set.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(500)
            Try

                sb.Append("<BR/>AuthenticateResponse")
                sb.Append("<BR/>Tracking ID: " & Me.m_trackingID.ToString())
                sb.Append("<BR/>MSO ID: " & Me.m_mSOID.ToString())
                ' Result renders through Result.ToString as its code and value.
                If Not Me.m_Results Is Nothing Then
                    sb.Append("<BR/>Results : " & Me.m_Results.ToString())
                End If


                Return sb.ToString
            Catch ex As Exception
                '  REF10.2
                Return sb.ToString
            End Try
        End Function
        Public ReadOnly Property TrackingID() As Integer
            Get
                Return Me.m_trackingID
            End Get
        End Property
        Public ReadOnly Property MSOID() As Integer
            Get
                Return Me.m_mSOID
            End Get
        End Property
        ''' <summary>
        ''' The only way to set the three values.
        ''' </summary>
        Public Sub New(ByVal trackingID As Integer, ByVal msoID As Integer, ByVal result As Result)
            Me.m_trackingID = trackingID
            Me.m_mSOID = msoID
            Me.m_Results = result
        End Sub

        ''' <summary>
        ''' Parameterless form leaves both IDs 0 and the result Nothing.
        ''' </summary>
        Public Sub New()
        End Sub
    End Class
#End Region
#Region "4.0 UI Rules Wrapper Functions"
    ''' <summary>
    ''' UI rules result with three settable strings, Data, errorText and status, on top of
    ''' ProviderResults; it has no constructor or ToString of its own.
    ''' </summary>
    <Serializable()> _
    <DebuggerDisplay("EntityUI Rules: status={status}, Error={errorText}, Data={Data}")> _
    Public Class EntityUIRules
        Inherits ProviderResults
        Implements IProviderResults

        ''' <summary>
        ''' Free-form data string, Nothing until set.
        ''' </summary>
        Private m_data As String
        Property Data() As String
            Get
                Return Me.m_data
            End Get
            Set(ByVal value As String)
                Me.m_data = value
            End Set
        End Property
        ''' <summary>
        ''' errorText and status are strings, each Nothing until set.
        ''' </summary>
        Private m_errorTextField As String
        Property errorText() As String
            Get
                Return Me.m_errorTextField
            End Get
            Set(ByVal Value As String)
                Me.m_errorTextField = Value
            End Set
        End Property
        Private m_statusField As String
        Property status() As String
            Get
                Return Me.m_statusField
            End Get
            Set(ByVal Value As String)
                Me.m_statusField = Value
            End Set
        End Property
    End Class
#End Region
End Class
