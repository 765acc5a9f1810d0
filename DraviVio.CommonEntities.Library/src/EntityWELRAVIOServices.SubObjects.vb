' Defines the nested data classes that the WELRAVIO request and response types carry: prices,
' offers, addresses, hardware, promotions, selections, authentication field definitions and
' results. Each class keeps private fields behind properties, and its constructors, where present,
' copy their arguments as given without checking them. Most classes override ToString to build an
' HTML fragment of <BR/> breaks and small tables. Container types such as OfferType call the
' ToString of their nested objects, so a whole offer renders as one nested dump. Optional members
' are usually skipped when Nothing or printed through Utility.DefaultString, and most ToString
' methods catch any exception and return the text built up to that point.
Imports System.Xml.Serialization
Imports DraviVio.CommonEntities.Library.Enumerations

Partial Public Class EntityWELRAVIOServices
    '// WELRAVIO Sub Objects
    <Serializable()> _
    Public Class Utility
        ''' <summary>
        ''' Turns any value into printable text: Nothing becomes String.Empty and anything else its
        ''' own ToString, so 42 gives "42" and an unset string gives "". The ToString methods use it
        ''' so that an unset member never has ToString called on Nothing, which would raise a
        ''' NullReferenceException.
        ''' </summary>
        Public Shared Function DefaultString(ByVal pobj As Object) As String
            If pobj Is Nothing Then
                Return String.Empty
            Else
                Return pobj.ToString
            End If
        End Function
    End Class

    '<REF1 - Affiliate>
    <Serializable()> _
    <DebuggerDisplay("Affiliate: ID {AffiliateID} ")> _
    Public Class AffiliateType
        ''' <summary>
        ''' HTML dump of an affiliate. Optional strings print only when set; AffiliateID and
        ''' WELRAVIOVersion always print.
        ''' </summary>
        Public Overrides Function ToString() As String
            ' The capacity of 500 is only a starting size; the builder grows if the affiliate
            ' carries many AnyAttr entries.
            Dim sb As New System.Text.StringBuilder(500)
            Try
                sb.Append("<BR/>Affiliate")
                ' AffiliateID is an Integer with no unset state, so this line always prints,
                ' showing 0 for an affiliate that was never given an ID.
                sb.Append("<BR/>ID: " & Me.m_affiliateIDField.ToString)

                ' Each optional string prints only when it is not Nothing; an empty string still
                ' prints its label followed by nothing.
                If Not (Me.m_storeIDField Is Nothing) Then
                    sb.Append("<BR/>Store ID: " & Me.m_storeIDField)
                End If

                If Not (Me.m_salesPersonIDField Is Nothing) Then
                    sb.Append("<BR/>SalesPerson ID: " & Me.m_salesPersonIDField)
                End If

                If Not (Me.m_departmentField Is Nothing) Then
                    sb.Append("<BR/>department: " & Me.m_departmentField)
                End If

                If Not Me.m_promotionalCodeField Is Nothing Then
                    sb.Append("<BR/>Promotion Code: " & Me.m_promotionalCodeField)
                End If

                If Not (Me.m_customReferenceField Is Nothing) Then
                    sb.Append("<BR/>Custom Reference: " & Me.m_customReferenceField)
                End If

                ' The version is a Decimal, so it prints without a null check and shows 0 when
                ' never set.
                sb.Append("<BR/>WELRAVIO Version: " & Me.m_welraVioVersionField)

                If Not Me.m_anyAttrField Is Nothing Then
                    ' One line per extra XML attribute, numbered from 0, so two attributes give
                    ' "Attribute 0:" and "Attribute 1:" lines in array order.
                    For ii As Integer = 0 To Me.m_anyAttrField.Length - 1
                        sb.Append("<BR/> Attribute " & ii.ToString & ":" & Me.AnyAttr(ii).ToString)
                    Next
                End If

                Return sb.ToString
            Catch ex As Exception
                ' A failure while building is written only to the debug output; the caller still
                ' receives the partial text gathered before the failure.
                Debug.WriteLine(ex.ToString())
                Return sb.ToString
            End Try
        End Function

        ''' <summary>
        ''' Integer ID with no Nothing state; a new AffiliateType reports 0 here.
        ''' </summary>
        Private m_affiliateIDField As Integer
        Public Property AffiliateID() As Integer
            Get
                Return Me.m_affiliateIDField
            End Get
            Set(Value As Integer)
                Me.m_affiliateIDField = Value
            End Set
        End Property
        ''' <summary>
        ''' StoreID, SalesPersonID, Department, PromotionalCode and CustomReference are free-form
        ''' strings with no format check, each Nothing until set.
        ''' </summary>
        Private m_storeIDField As String
        Public Property StoreID() As String
            Get
                Return Me.m_storeIDField
            End Get
            Set(Value As String)
                Me.m_storeIDField = Value
            End Set
        End Property
        Private m_salesPersonIDField As String
        Public Property SalesPersonID() As String
            Get
                Return Me.m_salesPersonIDField
            End Get
            Set(ByVal Value As String)
                Me.m_salesPersonIDField = Value
            End Set
        End Property
        Private m_departmentField As String
        Public Property Department() As String
            Get
                Return Me.m_departmentField
            End Get
            Set(ByVal Value As String)
                Me.m_departmentField = Value
            End Set
        End Property
        Private m_promotionalCodeField As String
        Public Property PromotionalCode() As String
            Get
                Return Me.m_promotionalCodeField
            End Get
            Set(ByVal Value As String)
                Me.m_promotionalCodeField = Value
            End Set
        End Property
        Private m_customReferenceField As String
        Public Property CustomReference() As String
            Get
                Return Me.m_customReferenceField
            End Get
            Set(ByVal Value As String)
                Me.m_customReferenceField = Value
            End Set
        End Property
        ''' <summary>
        ''' Decimal version number; nothing here checks its range or how many decimal places it
        ''' carries.
        ''' </summary>
        Private m_welraVioVersionField As Decimal
        Public Property WELRAVIOVersion() As Decimal
            Get
                Return Me.m_welraVioVersionField
            End Get
            Set(ByVal Value As Decimal)
                Me.m_welraVioVersionField = Value
            End Set
        End Property
        ''' <summary>
        ''' Extra XML attributes kept as an array, stored as passed without copying; ToString reads
        ''' the entries back through the AnyAttr property by index.
        ''' </summary>
        Private m_anyAttrField() As System.Xml.XmlAttribute
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.m_anyAttrField
            End Get
            Set(ByVal Value As System.Xml.XmlAttribute())
                Me.m_anyAttrField = Value
            End Set
        End Property

        ''' <summary>
        ''' Every field starts at its default: AffiliateID and WELRAVIOVersion 0, the strings and
        ''' AnyAttr Nothing.
        ''' </summary>
        Public Sub New()
        End Sub

    End Class
    '<Remarks/> - Choice, Channels
    <Serializable()> _
    <DebuggerDisplay("Channels: {_channelField.Length} Channel Items, Number of Channels {_numberField}")> _
    Public Class ChannelsType
        ''' <summary>
        ''' Writes the heading, then "number=" and the count when Number is set, then one Channel
        ''' line per entry; with Number "2" and channels A and B the result is "&lt;BR/&gt;Channels:
        ''' number=2&lt;BR/&gt;Channel: A&lt;BR/&gt;Channel: B".
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(1000)
            Try
                sb.Append("<BR/>Channels: ")

                ' Number is a String, so an unset count prints nothing at all rather than 0.
                If Not (Me.Number Is Nothing) Then
                    sb.Append("number=" & Me.Number.ToString)
                End If

                If Not Me.m_channelField Is Nothing Then
                    For ii As Integer = 0 To Me.m_channelField.Length - 1
                        sb.Append("<BR/>Channel: " & Me.m_channelField(ii).ToString)
                    Next
                End If
                Return sb.ToString
            Catch ex As Exception
                ' Failures go to the debug output and the text built so far is returned.
                Debug.WriteLine(ex.ToString())
                Return sb.ToString
            End Try
        End Function
        ''' <summary>
        ''' Channel names in the order given; the array is kept by reference, so later changes to
        ''' the caller's array show up here.
        ''' </summary>
        Private m_channelField() As String
        ''' <summary>
        ''' Declared without an access modifier, which in a VB class makes the property Public; the
        ''' same holds for the other unmarked properties in this file.
        ''' </summary>
        Property Channel() As String()
            Get
                Return Me.m_channelField
            End Get
            Set(Value As String())
                Me.m_channelField = Value
            End Set
        End Property
        Private m_numberField As String
        Property Number() As String
            Get
                Return Me.m_numberField
            End Get
            Set(Value As String)
                Me.m_numberField = Value
            End Set
        End Property
    End Class
    '   <Remarks/> - ResponseType
    <Serializable()> _
    <DebuggerDisplay("Choice Type: id={_choiceIDField} , Name {_nameField}, Price {_priceField.ToString()} ")> _
    Public Class ChoiceType
        ''' <summary>
        ''' Renders ID, name and description together on one line, each through DefaultString so
        ''' unset values print empty, then the price table only when Price is set.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(500)
            Try
                sb.Append("<BR/>Choice Type")
                ' With ChoiceID "C1", Name "Extra" and no description this line reads "<BR/>Choice
                ' ID: C1, Name: Extra, Description: ".
                sb.Append("<BR/>Choice ID: " & Utility.DefaultString(Me.m_choiceIDField) & ", Name: " & Utility.DefaultString(Me.m_nameField) & ", Description: " & Utility.DefaultString(Me.m_descriptionField))

                If Not Me.m_priceField Is Nothing Then
                    sb.Append("<BR/>Price:" & Me.m_priceField.ToString)
                End If
                Return sb.ToString
            Catch ex As Exception
                ' Unlike several ToString methods here, a failure is swallowed without any debug
                ' trace and the partial text is returned.
                Return sb.ToString
            End Try
        End Function

        ''' <summary>
        ''' Price in PriceType form; when set it renders as that type's HTML table inside the choice
        ''' text.
        ''' </summary>
        Private m_priceField As PriceType
        Property Price() As PriceType
            Get
                Return Me.m_priceField
            End Get
            Set(ByVal value As PriceType)
                Me.m_priceField = value
            End Set
        End Property

        ''' <summary>
        ''' ChoiceID, Name and Description are plain strings with no constructor to set them, so
        ''' they start as Nothing and are filled through the setters.
        ''' </summary>
        Private m_choiceIDField As String
        Property ChoiceID() As String
            Get
                Return Me.m_choiceIDField
            End Get
            Set(ByVal value As String)
                Me.m_choiceIDField = value
            End Set
        End Property

        Private m_nameField As String
        Property Name() As String
            Get
                Return Me.m_nameField
            End Get
            Set(ByVal value As String)
                Me.m_nameField = value
            End Set
        End Property

        Private m_descriptionField As String
        Property Description() As String
            Get
                Return Me.m_descriptionField
            End Get
            Set(ByVal value As String)
                Me.m_descriptionField = value
            End Set
        End Property
    End Class

    '<Remarks/> - ContractType, ResponseType
    <Serializable()> _
    <DebuggerDisplay("Contract: {_descriptionField} , terms {_termsField}")> _
    Public Class ContractType
        ''' <summary>
        ''' Early-termination fee as a Decimal; no sign or range check is made.
        ''' </summary>
        Private m_earlyTermFeeField As Decimal
        Property EarlyTermFee() As Decimal
            Get
                Return Me.m_earlyTermFeeField
            End Get
            Set(ByVal Value As Decimal)
                Me.m_earlyTermFeeField = Value
            End Set
        End Property
        ''' <summary>
        ''' Unit for Value; ToString prints the two together as "Length: m_Months Value:12" for
        ''' LengthRate m_Months and Value 12.
        ''' </summary>
        Private m_lengthRateField As ContractLengthRateEnum
        Property LengthRate() As ContractLengthRateEnum
            Get
                Return Me.m_lengthRateField
            End Get
            Set(ByVal Value As ContractLengthRateEnum)
                Me.m_lengthRateField = Value
            End Set
        End Property
        ''' <summary>
        ''' Int32 count paired with LengthRate; stored as given, including zero or negative numbers.
        ''' </summary>
        Private m_valueField As Int32
        Property Value() As Int32
            Get
                Return Me.m_valueField
            End Get
            Set(ByVal Value As Int32)
                Me.m_valueField = Value
            End Set
        End Property
        Private m_descriptionField As String
        Property Description() As String
            Get
                Return Me.m_descriptionField
            End Get
            Set(ByVal Value As String)
                Me.m_descriptionField = Value
            End Set
        End Property
        ''' <summary>
        ''' Terms text; unlike the other string members its property is named TermsAndConditions
        ''' rather than matching the field name.
        ''' </summary>
        Private m_termsField As String
        Property TermsAndConditions() As String
            Get
                Return Me.m_termsField
            End Get
            Set(ByVal Value As String)
                Me.m_termsField = Value
            End Set
        End Property
        ''' <summary>
        ''' Parameterless form leaves the fee 0, LengthRate m_Days (the enum's 0), Value 0, and both
        ''' strings Nothing.
        ''' </summary>
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Sets the three numeric parts through their property setters; description and terms stay
        ''' Nothing.
        ''' </summary>
        Public Sub New(ByVal earlyTermFee As Decimal, ByVal lengthRate As ContractLengthRateEnum, ByVal value As Int32)
            Me.EarlyTermFee = earlyTermFee
            Me.LengthRate = lengthRate
            Me.Value = value
        End Sub

        Public Sub New(ByVal earlyTermFee As Decimal, ByVal lengthRate As ContractLengthRateEnum, ByVal value As Int32, ByVal description As String, ByVal terms As String)
            ' Chains to the three-argument constructor first, then writes the two strings straight
            ' into their fields.
            Me.New(earlyTermFee, lengthRate, value)
            Me.m_descriptionField = description
            Me.m_termsField = terms

        End Sub

        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(1000)
            Try

                ' One Append builds the whole fragment; with fee 150, m_Months and 12 and no
                ' description or terms it yields "<BR/>Contract Description: <BR/>Contract Type:
                ' Early Term Fee: 150 Length: m_Months Value:12<BR/> Terms:<BR/>".
                sb.Append("<BR/>Contract Description: " & Utility.DefaultString(Me.m_descriptionField) & _
                            "<BR/>Contract Type: Early Term Fee: " & Me.EarlyTermFee.ToString() & _
                            " Length: " & Me.LengthRate.ToString() & _
                            " Value:" & Me.Value.ToString() & "<BR/> Terms:" & Utility.DefaultString(Me.m_termsField) & "<BR/>")
                Return sb.ToString
            Catch ex As Exception
                ' Failures are traced to debug output and the partial text is returned.
                Debug.WriteLine(ex.ToString())
                Return sb.ToString
            End Try
        End Function

    End Class


    ''   <Remarks/> - QueryOffersResultsCreditCardType, SubmitOrderCreditCardType
    <Serializable()> _
    <DebuggerDisplay("CreditCardType: {_nameField} exp {_expirationField} Name {_billingFullNameField}")> _
    Public Class CreditCardType
        ''' <summary>
        ''' Card brand as CreditCardEnum; a new instance defaults to m_Visa, the enum's 0. The class
        ''' has no ToString override, so any dump that includes it shows only the type name.
        ''' </summary>
        Private m_nameField As CreditCardEnum
        Property Name() As CreditCardEnum
            Get
                Return Me.m_nameField
            End Get
            Set(ByVal Value As CreditCardEnum)
                Me.m_nameField = Value
            End Set
        End Property
        ''' <summary>
        ''' Number, Expiration and SecurityCode are kept as plain strings with no format or length
        ''' check.
        ''' </summary>
        Private m_numberField As String
        Property Number() As String
            Get
                Return Me.m_numberField
            End Get
            Set(ByVal Value As String)
                Me.m_numberField = Value
            End Set
        End Property
        Private m_expirationField As String
        Property Expiration() As String
            Get
                Return Me.m_expirationField
            End Get
            Set(ByVal Value As String)
                Me.m_expirationField = Value
            End Set
        End Property
        Private m_securityCodeField As String
        Property SecurityCode() As String
            Get
                Return Me.m_securityCodeField
            End Get
            Set(ByVal Value As String)
                Me.m_securityCodeField = Value
            End Set
        End Property
        ''' <summary>
        ''' Billing name and phone are plain strings, stored as given.
        ''' </summary>
        Private m_billingFullNameField As String
        Property BillingFullName() As String
            Get
                Return Me.m_billingFullNameField
            End Get
            Set(ByVal Value As String)
                Me.m_billingFullNameField = Value
            End Set
        End Property
        Private m_billingPhoneField As String
        Property BillingPhone() As String
            Get
                Return Me.m_billingPhoneField
            End Get
            Set(ByVal Value As String)
                Me.m_billingPhoneField = Value
            End Set
        End Property
        ''' <summary>
        ''' Billing address in the library's Address type; it is Nothing until set by the
        ''' seven-argument constructor or the setter.
        ''' </summary>
        Private m_billingAddressField As Address
        Property BillingAddress() As Address
            Get
                Return Me.m_billingAddressField
            End Get
            Set(ByVal Value As Address)
                Me.m_billingAddressField = Value
            End Set
        End Property
        ''' <summary>
        ''' Copies all seven arguments straight into the fields, bypassing the property setters;
        ''' none of them is validated.
        ''' </summary>
        Public Sub New(ByVal name As CreditCardEnum, ByVal number As String, ByVal expiration As String, _
                       ByVal securityCode As String, ByVal billingFullName As String, _
                       ByVal billingPhone As String, ByVal billingAddress As Address)
            Me.m_nameField = name
            Me.m_numberField = number
            Me.m_expirationField = expiration
            Me.m_securityCodeField = securityCode
            Me.m_billingFullNameField = billingFullName
            Me.m_billingPhoneField = billingPhone
            Me.m_billingAddressField = billingAddress

        End Sub

        ''' <summary>
        ''' Empty constructor leaves Name at m_Visa and every other member Nothing;
        ''' WELRAVIOAuthenticateRequest uses it for its default card.
        ''' </summary>
        Public Sub New()

        End Sub
    End Class

    '  <Remarks/> - OfferType, ResponseTypeV37
    <Serializable()> _
    <DebuggerDisplay("Customizable Price: {_descriptionField}, {_valueField.ToString()}/{_frequencyField.ToString()} ")> _
    Public Class CustomizablePriceType

        ''' <summary>
        ''' Prints every field, both display flags included; Value is a String here, unlike
        ''' PriceType.Value which is a Decimal.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(500)
            Try

                sb.Append("<BR/>Customizable Price Type")
                ' Description and Value go through DefaultString so unset text prints empty
                ' instead of failing.
                sb.Append("<BR/>Description : " & Utility.DefaultString(Me.m_descriptionField))
                ' Frequency prints its enum name, m_Once or m_Monthly; a price whose frequency was
                ' never set shows m_Once.
                sb.Append("<BR/>Frequency : " & Me.m_frequencyField.ToString)
                sb.Append("<BR/>Value : " & Utility.DefaultString(Me.m_valueField))
                sb.Append("<BR/>Display : " & Me.m_displayField.ToString)
                sb.Append("<BR/>Display Specified : " & Me.m_displayFieldSpecified.ToString)

                Return sb.ToString
            Catch ex As Exception
                ' A failure returns whatever was built, without a debug trace.
                Return sb.ToString
            End Try
        End Function


        ''' <summary>
        ''' Frequency defaults to m_Once, the enum's 0, when no constructor argument sets it.
        ''' </summary>
        Private m_frequencyField As PriceFrequencyEnum
        Property Frequency() As PriceFrequencyEnum
            Get
                Return Me.m_frequencyField
            End Get
            Set(ByVal Value As PriceFrequencyEnum)
                Me.m_frequencyField = Value
            End Set
        End Property
        Private m_descriptionField As String
        Property Description() As String
            Get
                Return Me.m_descriptionField
            End Get
            Set(ByVal Value As String)
                Me.m_descriptionField = Value
            End Set
        End Property
        ''' <summary>
        ''' The amount is a String, so it is kept exactly as supplied with no numeric parsing.
        ''' </summary>
        Private m_valueField As String
        Property Value() As String
            Get
                Return Me.m_valueField
            End Get
            Set(ByVal Value As String)
                Me.m_valueField = Value
            End Set
        End Property
        ''' <summary>
        ''' Display flag; since a Boolean cannot be Nothing, False here is ambiguous without
        ''' DisplayFieldSpecified.
        ''' </summary>
        Private m_displayField As Boolean
        Property DisplayField() As Boolean
            Get
                Return Me.m_displayField
            End Get
            Set(ByVal value As Boolean)
                Me.m_displayField = value
            End Set
        End Property
        ''' <summary>
        ''' Companion flag stored next to DisplayField; this second Boolean is what marks
        ''' DisplayField as actually supplied.
        ''' </summary>
        Private m_displayFieldSpecified As Boolean
        Property DisplayFieldSpecified() As Boolean
            Get
                Return Me.m_displayFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.m_displayFieldSpecified = value
            End Set
        End Property
        ''' <summary>
        ''' Three-argument form sets the common values through their properties and leaves both
        ''' display flags False.
        ''' </summary>
        Public Sub New(ByVal frequency As PriceFrequencyEnum, ByVal description As String, ByVal value As String)
            Me.Frequency = frequency
            Me.Description = description
            Me.Value = value
        End Sub
        ''' <summary>
        ''' Sets the three common values through their properties, then writes the two flags
        ''' straight into their fields.
        ''' </summary>
        Public Sub New(ByVal frequency As PriceFrequencyEnum, ByVal description As String, ByVal value As String, ByVal pblndisplay As Boolean, ByVal pblndisplaySpecified As Boolean)
            Me.Frequency = frequency
            Me.Description = description
            Me.Value = value
            m_displayField = pblndisplay
            m_displayFieldSpecified = pblndisplaySpecified
        End Sub

    End Class
    ''' <summary>
    ''' Customization offered with a queried offer: a required ID, optional name and description, a
    ''' category, and four Int32-keyed dictionaries for integer, selection, text-input and
    ''' number-input items.
    ''' </summary>
    <Serializable()> _
    <DebuggerDisplay("Customization/QueryOffers: {_nameField}, id={_customizationIDField} , {_itemsField.Length} items")> _
    Public Class CustomizationTypeQueryOffers
        ''' <summary>
        ''' Renders a two-row HTML table of ID, name, description and category; none of the item
        ''' dictionaries appear in the output.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(1000)
            Try
                sb.Append("<BR/><B>Customizations</B><BR/>")
                ' Name and Description pass through DefaultString so Nothing prints as empty;
                ' Category prints its enum name, for example m_HDUpgrade.
                sb.Append("<table><tr><td>Customization ID: " & Me.CustomizationID.ToString() & _
                          "</td><td>Name: " & Utility.DefaultString(Me.Name) & _
                          "</td></tr><tr><td>Description: " & Utility.DefaultString(Me.Description) & _
                          "</td><td>Category: " & Me.Category.ToString & "</td></tr></table>")
                sb.Append("<BR/>")
                Return sb.ToString

            Catch ex As Exception
                ' Failures are traced to debug output and the partial text is returned.
                Debug.WriteLine(ex.ToString())
                Return sb.ToString
            End Try
        End Function

        Private m_itemsField() As [Object]
        ''' <summary>
        ''' Customization ID. Required
        ''' </summary>
        Private m_customizationIDField As String
        Property CustomizationID() As String
            Get
                Return Me.m_customizationIDField
            End Get
            Set(ByVal Value As String)
                Me.m_customizationIDField = Value
            End Set
        End Property
        ''' <summary>
        ''' Customization name. optional
        ''' </summary>
        Private m_nameField As String
        Property Name() As String
            Get
                Return Me.m_nameField
            End Get
            Set(ByVal Value As String)
                Me.m_nameField = Value
            End Set
        End Property
        ''' <summary>
        ''' Customization category
        ''' </summary>
        Private m_categoryField As CustomizationCategoryEnum
        Property Category() As CustomizationCategoryEnum
            Get
                Return Me.m_categoryField
            End Get
            Set(ByVal Value As CustomizationCategoryEnum)
                Me.m_categoryField = Value
            End Set
        End Property
        ''' <summary>
        ''' Customization description. Plain English message about the customization. optional
        ''' </summary>
        Private m_descriptionField As String
        Property Description() As String
            Get
                Return Me.m_descriptionField
            End Get
            Set(ByVal Value As String)
                Me.m_descriptionField = Value
            End Set
        End Property

        ''' <summary>
        ''' The four dictionaries start as Nothing and the constructor does not create them, so a
        ''' caller must assign a dictionary before adding entries to it.
        ''' </summary>
        Private m_intItems As Dictionary(Of Integer, Integer)
        Public Property IntItems() As Dictionary(Of Int32, Int32)
            Get
                Return Me.m_intItems
            End Get

            Set(Value As Dictionary(Of Int32, Int32))
                Me.m_intItems = Value

            End Set
        End Property

        ''' <summary>
        ''' Selection items keyed by Int32, each a SelectionType with its own choices and Min/Max
        ''' bounds.
        ''' </summary>
        Private m_SelTypeItems As Dictionary(Of Int32, SelectionType)
        Public Property SelTypeItems() As Dictionary(Of Int32, SelectionType)
            Get
                Return Me.m_SelTypeItems
            End Get

            Set(Value As Dictionary(Of Int32, SelectionType))
                Me.m_SelTypeItems = Value

            End Set
        End Property

        ''' <summary>
        ''' Text-input items keyed by Int32, each an InputTextType with label, MaxLen and Required
        ''' flag.
        ''' </summary>
        Private m_InputTextItems As Dictionary(Of Int32, InputTextType)
        Public Property InputTextItems() As Dictionary(Of Int32, InputTextType)
            Get
                Return Me.m_InputTextItems
            End Get

            Set(Value As Dictionary(Of Int32, InputTextType))
                Me.m_InputTextItems = Value

            End Set
        End Property

        ''' <summary>
        ''' Number-input items keyed by Int32, each an InputNumberType with Min, Max and Required
        ''' flag.
        ''' </summary>
        Private m_InputNumberItems As Dictionary(Of Int32, InputNumberType)
        Public Property InputNumberItems() As Dictionary(Of Int32, InputNumberType)
            Get
                Return m_InputNumberItems
            End Get

            Set(Value As Dictionary(Of Int32, InputNumberType))
                Me.m_InputNumberItems = Value

            End Set
        End Property

        ''' <summary>
        ''' The only constructor; it sets the four descriptive values through their properties and
        ''' leaves every dictionary Nothing. There is no parameterless form.
        ''' </summary>
        Public Sub New(ByVal customizationID As String, ByVal name As String, ByVal category As CustomizationCategoryEnum, ByVal description As String)
            Me.CustomizationID = customizationID
            Me.Name = name
            Me.Category = category
            Me.Description = description
        End Sub

    End Class
    '  <Remarks/> - QueryOffersResultv36Offer, QueryOffersResultsOffer, SubmitOrderInstalledEquipmentCategory
    <Serializable()> _
    <DebuggerDisplay("DataSpeed: Unit={_unitField.ToString()}, value={_valueField.ToString()}")> _
    Public Class DataSpeedType

        ''' <summary>
        ''' With Unit m_Mbps and Value 10 the result is "&lt;BR/&gt;Data Speed Type Unit :
        ''' m_Mbps&lt;BR/&gt;Value: 10".
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(100)
            Try

                sb.Append("<BR/>Data Speed Type Unit : " & Me.Unit.ToString() & "<BR/>Value: " & Me.Value.ToString())
                Return sb.ToString
            Catch ex As Exception
                ' Failures are traced to debug output and the partial text is returned.
                Debug.WriteLine(ex.ToString())
                Return sb.ToString
            End Try
        End Function

        ''' <summary>
        ''' Unit defaults to m_Kbps, the enum's 0, because the class has no constructor that sets
        ''' it.
        ''' </summary>
        Private m_unitField As DataRateEnum
        Property Unit() As DataRateEnum
            Get
                Return Me.m_unitField
            End Get
            Set(ByVal Value As DataRateEnum)
                Me.m_unitField = Value
            End Set
        End Property
        ''' <summary>
        ''' Decimal so fractional speeds keep their digits; no range check is made.
        ''' </summary>
        Private m_valueField As Decimal
        Property Value() As Decimal
            Get
                Return Me.m_valueField
            End Get
            Set(ByVal Value As Decimal)
                Me.m_valueField = Value
            End Set
        End Property
    End Class
    '<Remarks/> - QueryOffersResultv36Offer, QueryOffersResultsOffer
    <Serializable()> _
    <DebuggerDisplay("DiskSpace: value={_valueField.ToString()} unit={_unitField.ToString()}")> _
    Public Class DiskSpaceType
        ''' <summary>
        ''' Prints the value first and the unit in parentheses, so Value 5 with Unit m_GB gives
        ''' "&lt;BR/&gt;Disk Space : 5 Units(m_GB)".
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(100)
            Try
                sb.Append("<BR/>Disk Space : " & Me.Value.ToString & " Units(" & Me.Unit.ToString & ")")
                Return sb.ToString
            Catch ex As Exception
                Debug.WriteLine(ex.ToString())
                Return sb.ToString
            End Try
        End Function
        ''' <summary>
        ''' Defaults to m_MB, the enum's 0, since there is no constructor.
        ''' </summary>
        Private m_unitField As DiskSpaceEnum

        Property Unit() As DiskSpaceEnum
            Get
                Return Me.m_unitField
            End Get
            Set(ByVal Value As DiskSpaceEnum)
                Me.m_unitField = Value
            End Set
        End Property

        ''' <summary>
        ''' Decimal amount stored as given, with no range check.
        ''' </summary>
        Private m_valueField As Decimal
        Property Value() As Decimal
            Get
                Return Me.m_valueField
            End Get
            Set(ByVal Value As Decimal)
                Me.m_valueField = Value
            End Set
        End Property
    End Class

    ''   <Remarks/> -ResponseType
    <Serializable()> _
    <DebuggerDisplay("Detail: Included {_includedField.ToString()}, Value {_valueField}")> _
    Public Class DetailType
        ''' <summary>
        ''' Included prints as True or False; the Value label always appears, followed by the value
        ''' only when it is set.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(500)
            Try

                sb.Append("<BR/>Detail Type")
                ' CStr of a Boolean yields "True" or "False".
                sb.Append("<BR/>Included? : " & CStr(Me.m_includedField))
                sb.Append("<BR/>Value: ")
                If Not Me.m_valueField Is Nothing Then
                    sb.Append(Me.m_valueField)
                End If

                Return sb.ToString
            Catch ex As Exception
                Return sb.ToString
            End Try
        End Function
        ''' <summary>
        ''' Boolean with no unset state; a new DetailType reports False.
        ''' </summary>
        Private m_includedField As Boolean
        Property [Included]() As Boolean
            Get
                Return Me.m_includedField
            End Get
            Set(ByVal Value As Boolean)
                Me.m_includedField = Value
            End Set
        End Property
        ''' <summary>
        ''' Free-text value, Nothing until set; ToString leaves the label empty in that case.
        ''' </summary>
        Private m_valueField As String
        Property Value() As String
            Get
                Return Me.m_valueField
            End Get
            Set(ByVal Value As String)
                Me.m_valueField = Value
            End Set
        End Property
    End Class
    '  <Remarks/> - HardwareType, HardwareTypeV32
    <Serializable()> _
    <DebuggerDisplay("Hardware: make={_makeField} , model {_modelfield}, value {_valueField.ToString()} ")> _
    Public Class HardwareType
        ''' <summary>
        ''' Builds the text by plain concatenation; a Make or Model of Nothing concatenates as
        ''' empty, and Value prints its enum name, so "X", "Y" and m_CableModem give
        ''' "&lt;BR/&gt;Hardware Type: Make {X}, Model {Y}, Type {m_CableModem}&lt;BR/&gt;".
        ''' </summary>
        Public Overrides Function ToString() As String
            Try
                Return "<BR/>Hardware Type: Make {" & Me.Make & "}, Model {" & Me.Model & "}, Type {" & Me.Value.ToString & "}<BR/>"
            Catch ex As Exception
                Debug.WriteLine(ex.ToString())
                ' On failure returns the fixed text "Hardware Type" instead of any partial output.
                Return "Hardware Type"
            End Try
        End Function

        ''' <summary>
        ''' Make and Model are free-form strings with no check.
        ''' </summary>
        Private m_makeField As String
        Property Make() As String
            Get
                Return Me.m_makeField
            End Get
            Set(ByVal Value As String)
                Me.m_makeField = Value
            End Set
        End Property
        Private m_modelField As String
        Property Model() As String
            Get
                Return Me.m_modelField
            End Get
            Set(ByVal Value As String)
                Me.m_modelField = Value
            End Set
        End Property
        Private m_valueField As HardwareCategoryEnum
        Property Value() As HardwareCategoryEnum
            Get
                Return Me.m_valueField
            End Get
            Set(ByVal Value As HardwareCategoryEnum)
                Me.m_valueField = Value
            End Set
        End Property
        ''' <summary>
        ''' The only constructor, so every HardwareType is created with make, model and category
        ''' supplied.
        ''' </summary>
        Public Sub New(ByVal make As String, ByVal model As String, ByVal value As HardwareCategoryEnum)
            Me.Make = make
            Me.Model = model
            Me.Value = value
        End Sub
    End Class

    '<Remarks/> - QueryOffersChoices.InputNumber
    <Serializable()> _
    <DebuggerDisplay("Input Number Type: min={_minField.ToString()} , max {_maxField.ToString()}, required {_requiredField.ToString()} ")> _
    Public Class InputNumberType
        ''' <summary>
        ''' Prints Required, Min and Max on one line, for example "Required? True, Min: 1, Max: 5".
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(500)
            Try

                sb.Append("<BR/>Input Number Type")
                sb.Append("<BR/>Required? " & Me.m_requiredField.ToString() & ", Min: " & Me.m_minField.ToString & ", Max: " & Me.m_maxField.ToString())
                Return sb.ToString
            Catch ex As Exception
                Return sb.ToString
            End Try
        End Function
        ''' <summary>
        ''' Min and Max are stored as given; nothing checks that Min is not above Max.
        ''' </summary>
        Private m_minField As Integer
        Property Min() As Integer
            Get
                Return Me.m_minField
            End Get
            Set(ByVal Value As Integer)
                Me.m_minField = Value
            End Set
        End Property

        Private m_maxField As Integer
        Property Max() As Integer
            Get
                Return Me.m_maxField
            End Get
            Set(ByVal Value As Integer)
                Me.m_maxField = Value
            End Set
        End Property

        ''' <summary>
        ''' Required flag; False both when unset and when explicitly not required.
        ''' </summary>
        Private m_requiredField As Boolean
        Property Required() As Boolean
            Get
                Return Me.m_requiredField
            End Get
            Set(ByVal Value As Boolean)
                Me.m_requiredField = Value
            End Set
        End Property
    End Class

    '  <Remarks/> - QueryOffersResultsOffer
    <Serializable()> _
    <DebuggerDisplay("Included Items: {_nameField} , {_itemField.Length} Items, Category {Category.ToString()}")> _
    Public Class IncludedItemsType
        ''' <summary>
        ''' The name is concatenated directly, so Nothing prints as empty; each item then gets its
        ''' own &lt;BR/&gt; line in array order, followed by a closing break.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(1000)
            Try

                sb.Append("<BR/><B>Included Items</B><BR/>")
                ' Category prints its enum name, for example m_Premium.
                sb.Append(Me.Name & "<BR/>Category: " & Me.Category.ToString)
                If Not Me.m_itemField Is Nothing Then
                    For ii As Integer = 0 To Me.Item.Length - 1
                        sb.Append("<BR/>" & Me.Item(ii).ToString)
                    Next
                End If
                sb.Append("<BR/>")
                Return sb.ToString
            Catch ex As Exception
                ' Failures are traced to debug output and the partial text is returned.
                Debug.WriteLine(ex.ToString())
                Return sb.ToString
            End Try
        End Function

        ''' <summary>
        ''' Item strings kept by reference, not copied, in the order supplied.
        ''' </summary>
        Private m_itemField() As String
        Property Item() As String()
            Get
                Return Me.m_itemField
            End Get
            Set(ByVal Value As String())
                Me.m_itemField = Value
            End Set
        End Property

        Private m_nameField As String
        Property Name() As String
            Get
                Return Me.m_nameField
            End Get
            Set(ByVal Value As String)
                Me.m_nameField = Value
            End Set
        End Property
        Private m_categoryField As CustomizationCategoryEnum
        Property Category() As CustomizationCategoryEnum
            Get
                Return Me.m_categoryField
            End Get
            Set(ByVal Value As CustomizationCategoryEnum)
                Me.m_categoryField = Value
            End Set
        End Property
        ''' <summary>
        ''' The only constructor; it stores the item array as passed, then the name and category.
        ''' </summary>
        Public Sub New(ByVal item As String(), ByVal name As String, ByVal category As CustomizationCategoryEnum)
            Me.Item = item
            Me.Name = name
            Me.Category = category
        End Sub
    End Class

    '<Remarks/> - QueryOffersChoices.InputText
    <Serializable()> _
    <DebuggerDisplay("Input Text Order: id={_textIDField} , value {_valueField}")> _
    Public Class InputTextTypeOrder

        ''' <summary>
        ''' Parameterless form leaves the text ID 0 and the value Nothing.
        ''' </summary>
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Takes the ID as an Integer and writes it straight into the Int32 field; the TextID
        ''' property exposes it as a String.
        ''' </summary>
        Public Sub New(ByVal pTextID As Integer, pValue As String)

            m_textIDField = pTextID
            m_valueField = pValue

        End Sub

        ''' <summary>
        ''' Input Text ID.
        ''' </summary>
        <XmlAttribute()> _
        Public Property TextID() As String
            Get
                ' The getter converts the stored Int32 with CStr, so ID 7 reads back as "7".
                Return CStr(Me.m_textIDField)
            End Get
            Set(value As String)
                ' The setter converts with CInt, so "7" stores 7, while text that is not numeric
                ' raises an InvalidCastException.
                Me.m_textIDField = CInt(value)
            End Set
        End Property

        ''' <summary>
        ''' Input Text Value.
        ''' </summary>
        <XmlText()> _
        Public Property Value() As String
            Get
                ' Value is mapped with XmlText, so under XmlSerializer it becomes the element's
                ' text content while TextID becomes an attribute.
                Return Me.m_valueField
            End Get
            Set(value As String)
                Me.m_valueField = value
            End Set
        End Property

        Public Overrides Function ToString() As String
            ' No try block; the Integer ID concatenates as digits, so ID 7 with value "abc" gives
            ' "<BR/>InputTextTypeOrder<BR/>ID: 7<BR/>Value: abc".
            Return "<BR/>InputTextTypeOrder<BR/>ID: " & Me.m_textIDField & "<BR/>Value: " & m_valueField
        End Function

        ''' <summary>
        ''' Stored as Int32 even though the public TextID is a String; the property performs the
        ''' conversion in both directions.
        ''' </summary>
        Private m_textIDField As Int32
        Private m_valueField As String
    End Class


    ''' <summary>
    ''' Definition of a text input field: maximum length, required flag, label and text ID. It has
    ''' no constructor, so every member starts at its default.
    ''' </summary>
    <Serializable()> _
    <DebuggerDisplay("Input Text: id={_textIDField} , label {_labelField}, Required {_requiredField}, Max Len={_maxLenField}")> _
    Public Class InputTextType
        ''' <summary>
        ''' Maximum length stored as given; the shown code does not enforce it against any text.
        ''' </summary>
        Private m_maxLenField As Integer
        Property MaxLen() As Integer
            Get
                Return Me.m_maxLenField
            End Get
            Set(ByVal Value As Integer)
                Me.m_maxLenField = Value
            End Set
        End Property
        Private m_requiredField As Boolean
        Property Required() As Boolean
            Get
                Return Me.m_requiredField
            End Get
            Set(ByVal Value As Boolean)
                Me.m_requiredField = Value
            End Set
        End Property
        Private m_labelField As String
        Property Label() As String
            Get
                Return Me.m_labelField
            End Get
            Set(ByVal Value As String)
                Me.m_labelField = Value
            End Set
        End Property
        ''' <summary>
        ''' Text ID as a String, read only by ToString in the shown code.
        ''' </summary>
        Private m_textIDField As String
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(500)
            Try

                sb.Append("<BR/>Input Text Type")
                ' Label and text ID go through DefaultString; Required and MaxLen always print, so
                ' a field labelled "Zip" with ID "3" gives "Label : Zip, Required : True, Text ID
                ' : 3, Max Len : 5".
                sb.Append("<BR/>Label : " & Utility.DefaultString(Me.m_labelField) & ", Required : " & Me.m_requiredField.ToString() & ", Text ID : " & Utility.DefaultString(Me.m_textIDField) & ", Max Len : " & Me.m_maxLenField.ToString())
                Return sb.ToString
            Catch ex As Exception
                Return sb.ToString
            End Try
        End Function
    End Class

    '  <Remarks/> - OfferType, QueryOffersResultV36Offer
    <Serializable()> _
    <DebuggerDisplay("MarketingInfo: {_mainField} , {_bulletField.Length} Bullets,  {_textField.Length} Text Items")> _
    Public Class MarketingInfoType
        ''' <summary>
        ''' Writes the main text, then a Bullets: heading and a Text: heading even when their arrays
        ''' are Nothing, with one &lt;BR/&gt; line per entry under each.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(1000)
            Try

                sb.Append("<BR/><B>WELRAVIO Marketing Info</B>")
                ' The main text is concatenated directly, so Nothing prints as empty after the
                ' break.
                sb.Append("<BR/>" & Me.m_mainField & "<BR/>Bullets:")
                If Not Me.m_bulletField Is Nothing Then
                    For ii As Integer = 0 To Me.m_bulletField.Length - 1
                        sb.Append("<BR/>" & Me.m_bulletField(ii).ToString)
                    Next
                End If
                sb.Append("<BR/>Text:")
                If Not Me.m_textField Is Nothing Then
                    For ii As Integer = 0 To Me.m_textField.Length - 1
                        sb.Append("<BR/>" & Me.m_textField(ii).ToString)
                    Next
                End If
                sb.Append("<BR/>")

                Return sb.ToString
            Catch ex As Exception
                ' Failures are traced to debug output and the partial text is returned.
                Debug.WriteLine(ex.ToString())
                Return sb.ToString
            End Try
        End Function
        Private m_mainField As String
        Property Main() As String
            Get
                Return Me.m_mainField
            End Get
            Set(ByVal Value As String)
                Me.m_mainField = Value
            End Set
        End Property
        ''' <summary>
        ''' Bullet and Text arrays are stored as passed, without copying.
        ''' </summary>
        Private m_bulletField() As String
        Property Bullet() As String()
            Get
                Return Me.m_bulletField
            End Get
            Set(ByVal Value As String())
                Me.m_bulletField = Value
            End Set
        End Property
        Private m_textField() As String
        Property Text() As String()
            Get
                Return Me.m_textField
            End Get
            Set(ByVal Value As String())
                Me.m_textField = Value
            End Set
        End Property
        ''' <summary>
        ''' The only constructor; it sets main text and both arrays through their properties.
        ''' </summary>
        Public Sub New(ByVal main As String, ByVal bullet As String(), ByVal text As String())
            Me.Main = main
            Me.Bullet = bullet
            Me.Text = text
        End Sub
    End Class

    '//*** Offer Type
    '<Remarks/> - ResponseType
    '<REF4 - OfferType>
    <Serializable()> _
    <DebuggerDisplay("Offer Type: id={OfferID} , short name {ShortName} ")> _
    Public Class OfferType

        ''' <summary>
        ''' Walks the offer in a fixed order: the three names, the four prices, each promotion,
        ''' qualified hardware, customization and included-items entry, marketing info, contract,
        ''' then the plain strings and flags. Each nested object renders through its own ToString,
        ''' so the result nests HTML tables and breaks from every part.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(500)
            Try

                sb.Append("<BR/>OfferType")
                sb.Append("<BR/> Short Name: " & Utility.DefaultString(Me.m_shortNameField))
                sb.Append("<BR/> Medium Name: " & Utility.DefaultString(Me.m_mediumNameField))
                sb.Append("<BR/> long Name: " & Utility.DefaultString(Me.m_longNameField))

                ' Nested objects print only when set, so an offer with no install price simply
                ' omits that line.
                If Not Me.m_priceField Is Nothing Then
                    sb.Append("<BR/> Price: " & m_priceField.ToString)
                End If

                If Not Me.m_installPriceField Is Nothing Then
                    sb.Append("<BR/> Install Price: " & m_installPriceField.ToString)
                End If

                If Not Me.m_hardwarePriceField Is Nothing Then
                    sb.Append("<BR/> Hardware Price: " & m_hardwarePriceField.ToString)
                End If

                If Not Me.m_depositPriceField Is Nothing Then
                    sb.Append("<BR/> Deposit Price: " & m_depositPriceField.ToString)
                End If

                ' Arrays print one labelled line per element in array order; a Nothing array adds
                ' no lines.
                If Not Me.m_promotionField Is Nothing Then
                    For ii As Integer = 0 To Me.m_promotionField.Length - 1
                        sb.Append("<BR/> Promo: " & m_promotionField(ii).ToString)
                    Next
                End If

                If Not Me.m_qualifiedHardwareField Is Nothing Then
                    For ii As Integer = 0 To Me.m_qualifiedHardwareField.Length - 1
                        sb.Append("<BR/> Qualified Hardware: " & m_qualifiedHardwareField(ii).ToString)
                    Next
                End If

                If Not Me.m_customizationField Is Nothing Then
                    For ii As Integer = 0 To Me.m_customizationField.Length - 1
                        sb.Append("<BR/> Customization: " & m_customizationField(ii).ToString)
                    Next
                End If

                If Not Me.m_includedItemsField Is Nothing Then
                    For ii As Integer = 0 To Me.m_includedItemsField.Length - 1
                        sb.Append("<BR/> Included Items: " & m_includedItemsField(ii).ToString)
                    Next
                End If

                If Not Me.m_marketingInfoField Is Nothing Then
                    sb.Append("<BR/> Marketing Info: " & m_marketingInfoField.ToString)
                End If

                If Not Me.m_contractField Is Nothing Then
                    sb.Append("<BR/> Contract: " & m_contractField.ToString)
                End If
                ' These trailing strings always print, empty when unset, because they pass through
                ' DefaultString.
                sb.Append("<BR/> Terms and conditions: " & EntityWELRAVIOServices.Utility.DefaultString(Me.m_termsAndConditionsField))
                sb.Append("<BR/> Tech Support: " & EntityWELRAVIOServices.Utility.DefaultString(Me.m_techSupportField))
                sb.Append("<BR/> Disclaimer: " & EntityWELRAVIOServices.Utility.DefaultString(Me.m_disclaimerField))
                sb.Append("<BR/> Offer ID: " & EntityWELRAVIOServices.Utility.DefaultString(Me.m_offerIDField))
                ' Version and the two moves flags always print; Version shows 0 when never set.
                sb.Append("<BR/> Version: " & Me.m_versionField.ToString)
                sb.Append("<BR/> Moves Offer: " & Me.m_movesOfferField.ToString)
                sb.Append("<BR/> Moves Offer Specified: " & Me.m_movesOfferFieldSpecified.ToString)
                Return sb.ToString
            Catch ex As Exception
                ' A failure returns the partial text without a debug trace.
                Return sb.ToString
            End Try
        End Function

        ''' <summary>
        ''' Three name lengths are kept separately; none is derived from another.
        ''' </summary>
        Private m_shortNameField As String
        Property ShortName() As String
            Get
                Return Me.m_shortNameField
            End Get
            Set(ByVal Value As String)
                Me.m_shortNameField = Value
            End Set
        End Property
        Private m_mediumNameField As String
        Property MediumName() As String
            Get
                Return Me.m_mediumNameField
            End Get
            Set(ByVal Value As String)
                Me.m_mediumNameField = Value
            End Set
        End Property
        Private m_longNameField As String
        Property LongName() As String
            Get
                Return Me.m_longNameField
            End Get
            Set(ByVal Value As String)
                Me.m_longNameField = Value
            End Set
        End Property
        ''' <summary>
        ''' Monthly or one-time price as a PriceType with a Decimal value.
        ''' </summary>
        Private m_priceField As PriceType
        Property Price() As PriceType
            Get
                Return Me.m_priceField
            End Get
            Set(ByVal Value As PriceType)
                Me.m_priceField = Value
            End Set
        End Property
        ''' <summary>
        ''' InstallPrice, HardwarePrice and DepositPrice use CustomizablePriceType, whose Value is a
        ''' String, while Price uses PriceType with a Decimal Value.
        ''' </summary>
        Private m_installPriceField As CustomizablePriceType
        ''' <summary>
        ''' Install Price
        ''' </summary>
        Property InstallPrice() As CustomizablePriceType
            Get
                Return Me.m_installPriceField
            End Get
            Set(ByVal Value As CustomizablePriceType)
                Me.m_installPriceField = Value
            End Set
        End Property
        Private m_hardwarePriceField As CustomizablePriceType
        ''' <summary>
        ''' Hardware Price
        ''' </summary>
        Property HardwarePrice() As CustomizablePriceType
            Get
                Return Me.m_hardwarePriceField
            End Get
            Set(ByVal Value As CustomizablePriceType)
                Me.m_hardwarePriceField = Value
            End Set
        End Property
        Private m_depositPriceField As CustomizablePriceType
        ''' <summary>
        ''' Deposit Price
        ''' </summary>
        Property DepositPrice() As CustomizablePriceType
            Get
                Return Me.m_depositPriceField
            End Get
            Set(ByVal Value As CustomizablePriceType)
                Me.m_depositPriceField = Value
            End Set
        End Property
        ''' <summary>
        ''' Arrays here are stored as passed, not copied, so the caller's later changes to them are
        ''' visible through the offer.
        ''' </summary>
        Private m_promotionField() As PromotionType
        ''' <summary>
        ''' Promo Codes List
        ''' </summary>
        Property Promotion() As PromotionType()
            Get
                Return Me.m_promotionField
            End Get
            Set(ByVal Value As PromotionType())
                Me.m_promotionField = Value
            End Set
        End Property
        ''' <summary>
        ''' Qualified hardware entries each carry make, model and category, printed through
        ''' HardwareType.ToString.
        ''' </summary>
        Private m_qualifiedHardwareField() As HardwareType
        ''' <summary>
        ''' List of qualified hardware
        ''' </summary>
        Property QualifiedHardware() As HardwareType()
            Get
                Return Me.m_qualifiedHardwareField
            End Get
            Set(ByVal Value As HardwareType())
                Me.m_qualifiedHardwareField = Value
            End Set
        End Property
        ''' <summary>
        ''' Customizations for this offer; each renders as its own HTML table in ToString.
        ''' </summary>
        Private m_customizationField() As CustomizationTypeQueryOffers
        Property Customization() As CustomizationTypeQueryOffers()
            Get
                Return Me.m_customizationField
            End Get
            Set(ByVal Value As CustomizationTypeQueryOffers())
                Me.m_customizationField = Value
            End Set
        End Property
        ''' <summary>
        ''' Included-item groups, each with a name, category and item list.
        ''' </summary>
        Private m_includedItemsField() As IncludedItemsType
        Property IncludedItems() As IncludedItemsType()
            Get
                Return Me.m_includedItemsField
            End Get
            Set(ByVal Value As IncludedItemsType())
                Me.m_includedItemsField = Value
            End Set
        End Property
        Private m_marketingInfoField As MarketingInfoType

        Property MarketingInfo() As MarketingInfoType
            Get
                Return Me.m_marketingInfoField
            End Get
            Set(ByVal Value As MarketingInfoType)
                Me.m_marketingInfoField = Value
            End Set
        End Property
        Private m_contractField As ContractType
        Property Contract() As ContractType
            Get
                Return Me.m_contractField
            End Get
            Set(ByVal Value As ContractType)
                Me.m_contractField = Value
            End Set
        End Property
        Private m_techSupportField As String
        Property TechSupport() As String
            Get
                Return Me.m_techSupportField
            End Get
            Set(ByVal Value As String)
                Me.m_techSupportField = Value
            End Set
        End Property
        Private m_disclaimerField As String
        Property Disclaimer() As String
            Get
                Return Me.m_disclaimerField
            End Get
            Set(ByVal Value As String)
                Me.m_disclaimerField = Value
            End Set
        End Property
        ''' <summary>
        '''   REQUIRED. Offer ID.
        ''' </summary>
        Private m_offerIDField As String
        Property OfferID() As String
            Get
                Return Me.m_offerIDField
            End Get
            Set(ByVal Value As String)
                Me.m_offerIDField = Value
            End Set
        End Property
        ''' <summary>
        '''   Required.
        '''   Offer version. Should be passed back from B2G30 DTT output.
        ''' </summary>
        Private m_versionField As Decimal
        Property Version() As Decimal
            Get
                Return Me.m_versionField
            End Get
            Set(ByVal Value As Decimal)
                Me.m_versionField = Value
            End Set
        End Property
        Private m_termsAndConditionsField As String
        Property TermsAndConditions() As String
            Get
                Return Me.m_termsAndConditionsField
            End Get
            Set(ByVal Value As String)
                Me.m_termsAndConditionsField = Value
            End Set
        End Property
        ''' <summary>
        ''' MovesOffer, MovesOfferSpecified and TermsAndConditions are set only by the
        ''' twenty-argument constructor or their setters; the seventeen-argument form leaves the
        ''' flags False and the terms Nothing.
        ''' </summary>
        Private m_movesOfferField As Boolean
        Property MovesOffer() As Boolean
            Get
                Return Me.m_movesOfferField
            End Get
            Set(ByVal Value As Boolean)
                Me.m_movesOfferField = Value
            End Set
        End Property

        ''' <summary>
        ''' Companion flag marking MovesOffer as supplied, since a Boolean False is otherwise
        ''' indistinguishable from unset.
        ''' </summary>
        Private m_movesOfferFieldSpecified As Boolean
        Property MovesOfferSpecified() As Boolean
            Get
                Return Me.m_movesOfferFieldSpecified
            End Get
            Set(ByVal Value As Boolean)
                Me.m_movesOfferFieldSpecified = Value
            End Set
        End Property
        '<REF7 - OfferType>

        Public Sub New()

        End Sub

        '<REF7 - OfferType>
        Public Sub New(ByVal pshortName As String, ByVal pmediumName As String, ByVal plongName As String, ByVal pprice As PriceType, ByVal pinstallPrice As CustomizablePriceType, ByVal phardwarePrice As CustomizablePriceType, ByVal pdepositPrice As CustomizablePriceType, _
       ByVal ppromotion() As PromotionType, ByVal pqualifiedHardware() As HardwareType, ByVal pcustomization() As CustomizationTypeQueryOffers, _
       ByVal pincludedItems() As IncludedItemsType, ByVal pmarketingInfo As MarketingInfoType, ByVal pcontract As ContractType, _
       ByVal ptechSupport As String, ByVal pdisclaimer As String, _
       ByVal pofferID As String, ByVal pversion As Decimal)
            ' Assigns all seventeen values through the property setters in declaration order.
            Me.ShortName = pshortName
            Me.MediumName = pmediumName
            Me.LongName = plongName
            Me.Price = pprice
            Me.InstallPrice = pinstallPrice
            Me.HardwarePrice = phardwarePrice
            Me.DepositPrice = pdepositPrice
            Me.Promotion = ppromotion
            Me.QualifiedHardware = pqualifiedHardware
            Me.Customization = pcustomization
            Me.IncludedItems = pincludedItems
            Me.MarketingInfo = pmarketingInfo
            Me.Contract = pcontract
            Me.TechSupport = ptechSupport
            Me.Disclaimer = pdisclaimer
            Me.OfferID = pofferID
            Me.Version = pversion
        End Sub

        '<REF8 - OfferType>
        Public Sub New(ByVal pshortName As String, ByVal pmediumName As String, ByVal plongName As String, ByVal pprice As PriceType, ByVal pinstallPrice As CustomizablePriceType, ByVal phardwarePrice As CustomizablePriceType, ByVal pdepositPrice As CustomizablePriceType, _
                       ByVal ppromotion() As PromotionType, ByVal pqualifiedHardware() As HardwareType, ByVal pcustomization() As CustomizationTypeQueryOffers, _
                       ByVal pincludedItems() As IncludedItemsType, ByVal pmarketingInfo As MarketingInfoType, ByVal pcontract As ContractType, _
                       ByVal ptechSupport As String, ByVal pdisclaimer As String, _
                       ByVal pofferID As String, ByVal pversion As Decimal, _
                       ByVal pstrTerms As String, ByVal pblnMovesOffer As Boolean, ByVal pblnMovesOfferSpecified As Boolean)

            ' Reuses the seventeen-argument constructor, then sets the three extra values, so both
            ' paths fill the shared fields the same way.
            Me.New(pshortName, pmediumName, plongName, pprice, pinstallPrice, phardwarePrice, pdepositPrice, ppromotion, pqualifiedHardware, _
                    pcustomization, pincludedItems, pmarketingInfo, pcontract, ptechSupport, pdisclaimer, pofferID, pversion)

            Me.TermsAndConditions = pstrTerms
            Me.MovesOffer = pblnMovesOffer
            Me.MovesOfferSpecified = pblnMovesOfferSpecified
        End Sub
    End Class

    '  <Remarks/>  - ItemType, SubmitOrderResultServiceAddress, SubmitOrderEligibilityServiceAddress, QueryOffersAddressStandardized
    <Serializable()> _
    <DebuggerDisplay("ParsedUSAddress:  predirField {Predir},  primRangeField {PrimRange},  primNameField {}, suffixField {Suffix}, postdirField {Postdir}, unitDesigField {UnitDesig}, secRangeField {SecRange}, cityField {City}, stateField {State}, zipField {Zip}, zip4Field {Zip4} ")> _
    Public Class ParsedUSAddressType
        ''' <summary>
        ''' Each address part prints with its own label only when set, so a parsed address with just
        ''' City "A" and Zip "B" yields
        ''' "&lt;BR/&gt;ParsedUSAddressType&lt;BR/&gt;City:A&lt;BR/&gt;Zip:B".
        ''' </summary>
        Public Overrides Function ToString() As String

            Dim sb As New System.Text.StringBuilder(500)
            Try
                sb.Append("<BR/>ParsedUSAddressType")
                ' The eleven checks follow the order of the fields, so output order is fixed
                ' regardless of which parts are set.
                If Not Me.m_predirField Is Nothing Then
                    sb.Append("<BR/>Predir:" & Me.m_predirField)
                End If

                If Not Me.m_primRangeField Is Nothing Then
                    sb.Append("<BR/>Prim Range:" & Me.m_primRangeField)
                End If

                If Not Me.m_primNameField Is Nothing Then
                    sb.Append("<BR/>Prim Name:" & Me.m_primNameField)
                End If

                If Not Me.m_suffixField Is Nothing Then
                    sb.Append("<BR/>Suffix:" & Me.m_suffixField)
                End If

                If Not Me.m_postdirField Is Nothing Then
                    sb.Append("<BR/>PostDir:" & Me.m_postdirField)
                End If

                If Not Me.m_unitDesigField Is Nothing Then
                    sb.Append("<BR/>Unit Desig:" & Me.m_unitDesigField)
                End If

                If Not Me.m_secRangeField Is Nothing Then
                    sb.Append("<BR/>Sec Range:" & Me.m_secRangeField)
                End If

                If Not Me.m_cityField Is Nothing Then
                    sb.Append("<BR/>City:" & Me.m_cityField)
                End If

                If Not Me.m_stateField Is Nothing Then
                    sb.Append("<BR/>State:" & Me.m_stateField)
                End If

                If Not Me.m_zipField Is Nothing Then
                    sb.Append("<BR/>Zip:" & Me.m_zipField)
                End If

                If Not Me.m_zip4Field Is Nothing Then
                    sb.Append("<BR/>Zip4:" & Me.m_zip4Field)
                End If

                Return sb.ToString
            Catch ex As Exception
                ' REF10.2
                Return sb.ToString
            End Try
        End Function
        ''' <summary>
        ''' All parts are strings, including Zip and Zip4, so leading zeros are kept and nothing is
        ''' parsed.
        ''' </summary>
        Private m_predirField As String
        Property Predir() As String
            Get
                Return Me.m_predirField
            End Get
            Set(ByVal Value As String)
                Me.m_predirField = Value
            End Set
        End Property
        Private m_primRangeField As String
        Property PrimRange() As String
            Get
                Return Me.m_primRangeField
            End Get
            Set(ByVal Value As String)
                Me.m_primRangeField = Value
            End Set
        End Property
        Private m_primNameField As String
        Property PrimName() As String
            Get
                Return Me.m_primNameField
            End Get
            Set(ByVal Value As String)
                Me.m_primNameField = Value
            End Set
        End Property
        Private m_suffixField As String
        Property Suffix() As String
            Get
                Return Me.m_suffixField
            End Get
            Set(ByVal Value As String)
                Me.m_suffixField = Value
            End Set
        End Property
        Private m_postdirField As String
        Property Postdir() As String
            Get
                Return Me.m_postdirField
            End Get
            Set(ByVal Value As String)
                Me.m_postdirField = Value
            End Set
        End Property
        Private m_unitDesigField As String
        Property UnitDesig() As String
            Get
                Return Me.m_unitDesigField
            End Get
            Set(ByVal Value As String)
                Me.m_unitDesigField = Value
            End Set
        End Property
        Private m_secRangeField As String
        Property SecRange() As String
            Get
                Return Me.m_secRangeField
            End Get
            Set(ByVal Value As String)
                Me.m_secRangeField = Value
            End Set
        End Property
        Private m_cityField As String
        Property City() As String
            Get
                Return Me.m_cityField
            End Get
            Set(ByVal Value As String)
                Me.m_cityField = Value
            End Set
        End Property
        Private m_stateField As String
        Property State() As String
            Get
                Return Me.m_stateField
            End Get
            Set(ByVal Value As String)
                Me.m_stateField = Value
            End Set
        End Property
        Private m_zipField As String
        Property Zip() As String
            Get
                Return Me.m_zipField
            End Get
            Set(ByVal Value As String)
                Me.m_zipField = Value
            End Set
        End Property
        Private m_zip4Field As String
        Property Zip4() As String
            Get
                Return Me.m_zip4Field
            End Get
            Set(ByVal Value As String)
                Me.m_zip4Field = Value
            End Set
        End Property
        ''' <summary>
        ''' Declared as Sub New without a modifier, which is Public; it assigns all eleven parts
        ''' through their properties in the order given.
        ''' </summary>
        Sub New(ByVal ppredir As String, ByVal pprimRange As String, ByVal pprimName As String, ByVal psuffix As String, ByVal ppostdir As String, ByVal punitDesig As String, ByVal psecRange As String, ByVal pcity As String, ByVal pstate As String, ByVal pzip As String, ByVal pzip4 As String)
            Me.Predir = ppredir
            Me.PrimRange = pprimRange
            Me.PrimName = pprimName
            Me.Suffix = psuffix
            Me.Postdir = ppostdir
            Me.UnitDesig = punitDesig
            Me.SecRange = psecRange
            Me.City = pcity
            Me.State = pstate
            Me.Zip = pzip
            Me.Zip4 = pzip4
        End Sub

        ''' <summary>
        ''' Parameterless form leaves every part Nothing, so ToString prints only the heading.
        ''' </summary>
        Public Sub New()
        End Sub
    End Class

    ' REF10.8
    ' REF10.9
    ' REF11.0
    <Serializable()> _
    <DebuggerDisplay("Price: {_descriptionField} {_valueField.ToString()}/{_frequencyField.ToString()}")> _
    Public Class PriceType
        ''' <summary>
        ''' Defaults to m_Once, the enum's 0, when no constructor is used that sets it.
        ''' </summary>
        Private m_frequencyField As PriceFrequencyEnum
        Property Frequency() As PriceFrequencyEnum
            Get
                Return Me.m_frequencyField
            End Get
            Set(ByVal value As PriceFrequencyEnum)
                Me.m_frequencyField = value
            End Set
        End Property
        Private m_descriptionField As String
        Property Description() As String
            Get
                Return Me.m_descriptionField
            End Get
            Set(ByVal value As String)
                Me.m_descriptionField = value
            End Set
        End Property
        ''' <summary>
        ''' Decimal amount with no sign or range check.
        ''' </summary>
        Private m_valueField As Decimal
        Property Value() As Decimal
            Get
                Return Me.m_valueField
            End Get
            Set(ByVal value As Decimal)
                Me.m_valueField = value
            End Set
        End Property
        ''' <summary>
        ''' Display flag paired with DisplayFieldSpecified, both False unless the five-argument
        ''' constructor or a setter changes them.
        ''' </summary>
        Private m_displayField As Boolean
        Property DisplayField() As Boolean
            Get
                Return Me.m_displayField
            End Get
            Set(ByVal value As Boolean)
                Me.m_displayField = value
            End Set
        End Property
        Private m_displayFieldSpecified As Boolean
        Property DisplayFieldSpecified() As Boolean
            Get
                Return Me.m_displayFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.m_displayFieldSpecified = value
            End Set
        End Property
        ''' <summary>
        ''' Sets the three main values through their properties on one line, separated by colons.
        ''' </summary>
        Public Sub New(ByVal pfrequency As PriceFrequencyEnum, _
                             ByVal pdescription As String, ByVal pvalue As Decimal)
            Frequency = pfrequency : Description = pdescription : Value = pvalue
        End Sub
        Public Sub New(ByVal pfrequency As PriceFrequencyEnum, _
                            ByVal pdescription As String, ByVal pvalue As Decimal, _
                            ByVal pblndisplayField As Boolean, ByVal pblndisplayFieldSpecified As Boolean)
            ' MyClass.New calls this class's own three-argument constructor, then the two display
            ' flags are written straight into their fields.
            MyClass.New(pfrequency, pdescription, pvalue)
            m_displayField = pblndisplayField : m_displayFieldSpecified = pblndisplayFieldSpecified
        End Sub


        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(1000)
            Try
                ' Always renders a three-row table; Description is concatenated directly, so
                ' Nothing leaves its cell blank, while Frequency prints its enum name such as
                ' m_Monthly and both flags print True or False.
                sb.Append("<BR/><table><tr><td colspan=2>Price Type Description: " & _
                           Me.Description & "</td></tr><tr><td>Frequency: " & _
                           Me.Frequency.ToString() & _
                           "</td><td>Value: " & _
                           Me.Value.ToString & "</td></tr><tr><td> Display: " & _
                           Me.DisplayField.ToString & "</td><td>Display Specified: " & _
                           Me.DisplayFieldSpecified.ToString & "</td></tr></table>")
                Return sb.ToString
            Catch ex As Exception
                ' Failures are traced to debug output and the partial text is returned.
                Debug.WriteLine(ex.ToString())
                Return sb.ToString
            End Try
        End Function

    End Class

    '<REF1 - PromotionType>
    <Serializable()> _
    <DebuggerDisplay("Promotion: id={_promotionIDField} , name {_namefield} ")> _
    Public Class PromotionType


        ''' <summary>
        ''' Prints every field in one Append; dates pass through Date.ToString, so an unset date
        ''' shows the Date default of 1 January of year 1 in the current culture's format.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(1000)
            Try
                sb.Append("<BR/><B>Promotion: " & Utility.DefaultString(Me.PromotionID) & "</B><BR/>" & _
                          "Name: " & Utility.DefaultString(Me.Name) & _
                          "<BR/>Start Date: " & Me.StartDate.ToString() & _
                          "<BR/>Start Date Specified: " & Me.StartDateSpecified.ToString() & _
                          "<BR/>End Date: " & Me.EndDate.ToString() & _
                          "<BR/>End Date Specified: " & Me.EndDateSpecified.ToString() & _
                          "<BR/>Disclaimer: " & Utility.DefaultString(Me.Disclaimer) & _
                          "<BR/>Value: " & Me.Value.ToString() & _
                          "<BR/>Value Specified: " & Me.ValueSpecified.ToString() & _
                          "<BR/>Value1: " & Utility.DefaultString(Me.Value1))
                Return sb.ToString
            Catch ex As Exception
                ' Failures are traced to debug output and the partial text is returned.
                Debug.WriteLine(ex.ToString())
                Return sb.ToString
            End Try
        End Function

        Private m_promotionIDField As String
        Property PromotionID() As String
            Get
                Return Me.m_promotionIDField
            End Get
            Set(value As String)
                Me.m_promotionIDField = value
            End Set
        End Property
        Private m_nameField As String
        Property Name() As String
            Get
                Return Me.m_nameField
            End Get
            Set(value As String)
                Me.m_nameField = value
            End Set
        End Property
        ''' <summary>
        ''' StartDate and EndDate are value types with no Nothing state, which is why each has a
        ''' Specified companion flag.
        ''' </summary>
        Private m_startDateField As Date
        Property StartDate() As Date
            Get
                Return Me.m_startDateField
            End Get
            Set(value As Date)
                Me.m_startDateField = value
            End Set
        End Property
        ''' <summary>
        ''' Without this flag a StartDate left at its default could not be told apart from one
        ''' actually supplied.
        ''' </summary>
        Private m_startDateFieldSpecified As Boolean
        Property StartDateSpecified() As Boolean
            Get
                Return Me.m_startDateFieldSpecified
            End Get
            Set(value As Boolean)
                Me.m_startDateFieldSpecified = value
            End Set
        End Property
        Private m_endDateField As Date
        Property EndDate() As Date
            Get
                Return Me.m_endDateField
            End Get
            Set(value As Date)
                Me.m_endDateField = value
            End Set
        End Property
        Private m_endDateFieldSpecified As Boolean
        Property EndDateSpecified() As Boolean
            Get
                Return Me.m_endDateFieldSpecified
            End Get
            Set(value As Boolean)
                Me.m_endDateFieldSpecified = value
            End Set
        End Property

        Private m_disclaimerField As String
        Property Disclaimer() As String
            Get
                Return Me.m_disclaimerField
            End Get
            Set(value As String)
                Me.m_disclaimerField = value
            End Set
        End Property
        ''' <summary>
        ''' Decimal amount paired with ValueSpecified; Value1 is a separate String member, not a
        ''' text form of this number.
        ''' </summary>
        Private m_valueField As Decimal
        Property Value() As Decimal
            Get
                Return Me.m_valueField
            End Get
            Set(value As Decimal)
                Me.m_valueField = value
            End Set
        End Property
        Private m_valueFieldSpecified As Boolean
        Property ValueSpecified() As Boolean
            Get
                Return Me.m_valueFieldSpecified
            End Get
            Set(value As Boolean)
                Me.m_valueFieldSpecified = value
            End Set
        End Property
        Private m_value1Field As String
        Property Value1() As String
            Get
                Return Me.m_value1Field
            End Get
            Set(value As String)
                Me.m_value1Field = value
            End Set
        End Property
        ''' <summary>
        ''' The only constructor; every promotion is created with all ten values, the three
        ''' Specified flags included.
        ''' </summary>
        Public Sub New(ByVal promotionID As String, ByVal name As String, _
                       ByVal startDate As Date, ByVal startDateSpecified As Boolean, _
                       ByVal endDate As Date, ByVal endDateSpecified As Boolean, _
                       ByVal disclaimer As String, ByVal value As Decimal, _
                       ByVal valueSpecified As Boolean, ByVal value1 As String)
            Me.PromotionID = promotionID
            Me.Name = name
            Me.StartDate = startDate
            Me.StartDateSpecified = startDateSpecified
            Me.EndDate = endDate
            Me.EndDateSpecified = endDateSpecified
            Me.Disclaimer = disclaimer
            Me.Value = value
            Me.ValueSpecified = valueSpecified
            Me.Value1 = value1
        End Sub

    End Class

    '  <Remarks/> - Selection Type
    <Serializable()> _
    <DebuggerDisplay("Selection : min {_minField} max {_maxField} {_choiceField.Length} choices")> _
    Public Class SelectionType


        ''' <summary>
        ''' Prints Min and Max, then one "Choice :" line per ChoiceType, each rendered through
        ''' ChoiceType.ToString with its own price table when set.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(500)
            Try


                sb.Append("<BR/>Selection Type")
                sb.Append("<BR/>Min: " & Me.m_minField.ToString & ", Max: " & Me.m_maxField.ToString)
                If Not Me.m_choiceField Is Nothing Then
                    For ii As Integer = 0 To Me.m_choiceField.Length - 1
                        sb.Append("<BR/>Choice : " & Me.m_choiceField(ii).ToString)

                    Next
                End If

                Return sb.ToString
            Catch ex As Exception
                Return sb.ToString
            End Try
        End Function
        ''' <summary>
        ''' Choices in the order given; there is no constructor, so this starts as Nothing and
        ''' ToString then lists no choices.
        ''' </summary>
        Private m_choiceField() As ChoiceType
        Property Choice() As ChoiceType()
            Get
                Return Me.m_choiceField
            End Get
            Set(ByVal value As ChoiceType())
                Me.m_choiceField = value
            End Set
        End Property
        ''' <summary>
        ''' Min and Max are stored as given, with no check that Min is not above Max or that either
        ''' fits the number of choices.
        ''' </summary>
        Private m_minField As Integer
        Property Min() As Integer
            Get
                Return Me.m_minField
            End Get
            Set(ByVal value As Integer)
                Me.m_minField = value
            End Set
        End Property
        Private m_maxField As Integer
        Property Max() As Integer
            Get
                Return Me.m_maxField
            End Get
            Set(ByVal value As Integer)
                Me.m_maxField = value
            End Set
        End Property

    End Class
    ' // ServiceAddress, ServicePlace

    'REF1-UnparsedUSAddressType
    <Serializable()> _
    <DebuggerDisplay("UnparsedUSAddressType: {_addressLineField} {_suiteField} {_cityField} {_stateField} {_zipField} {_zip4Field}")> _
    Public Class UnparsedUSAddressType

        ''' <summary>
        ''' Unlike ParsedUSAddressType, every label prints even when its value is unset, because
        ''' each part goes through DefaultString.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(500)
            Try
                sb.Append("<BR/>Unparsed US Address Type")
                sb.Append("<BR/>Address Line " & Utility.DefaultString(Me.m_addressLineField))
                sb.Append("<BR/>Suite " & Utility.DefaultString(Me.m_suiteField))
                sb.Append("<BR/>City " & Utility.DefaultString(Me.m_cityField))
                sb.Append("<BR/>State " & Utility.DefaultString(Me.m_stateField))
                sb.Append("<BR/>Zip " & Utility.DefaultString(Me.m_zipField))
                sb.Append("<BR/>Zip4 " & Utility.DefaultString(Me.m_zip4Field))
                Return sb.ToString
            Catch ex As Exception
                Return sb.ToString
            End Try
        End Function


        ''' <summary>
        ''' The street line is one free-form string; it is not split into number and name as in
        ''' ParsedUSAddressType.
        ''' </summary>
        Private m_addressLineField As String
        Property AddressLine() As String
            Get
                Return Me.m_addressLineField
            End Get
            Set(ByVal Value As String)
                Me.m_addressLineField = Value
            End Set
        End Property

        Private m_suiteField As String
        Property Suite() As String
            Get
                Return Me.m_suiteField
            End Get
            Set(ByVal Value As String)
                Me.m_suiteField = Value
            End Set
        End Property

        Private m_cityField As String
        Property City() As String
            Get
                Return Me.m_cityField
            End Get
            Set(ByVal Value As String)
                Me.m_cityField = Value
            End Set
        End Property
        Private m_stateField As String
        Property State() As String
            Get
                Return Me.m_stateField
            End Get
            Set(ByVal Value As String)
                Me.m_stateField = Value
            End Set
        End Property

        Private m_zipField As String
        Property Zip() As String
            Get
                Return Me.m_zipField
            End Get
            Set(ByVal Value As String)
                Me.m_zipField = Value
            End Set
        End Property

        Private m_zip4Field As String
        Property Zip4() As String
            Get
                Return Me.m_zip4Field
            End Get
            Set(ByVal Value As String)
                Me.m_zip4Field = Value
            End Set
        End Property
        ''' <summary>
        ''' Assigns the six parts through their properties; the derived USAddressSuggestionType
        ''' reaches this through MyBase.New.
        ''' </summary>
        Public Sub New(ByVal addressLine As String, ByVal suite As String, _
                       ByVal city As String, ByVal state As String, _
                       ByVal zip As String, ByVal zip4 As String)
            Me.AddressLine = addressLine
            Me.Suite = suite
            Me.City = city
            Me.State = state
            Me.Zip = zip
            Me.Zip4 = zip4
        End Sub

        ''' <summary>
        ''' Parameterless form leaves every part Nothing; WELRAVIOAuthenticateRequest uses it for
        ''' its default ServiceAddress.
        ''' </summary>
        Public Sub New()
        End Sub
    End Class
    '  <Remarks/>  -QueryOffersResultAddressSuggestionType
    <Serializable()> _
    <DebuggerDisplay("USAddressSuggestionType: {m_addressIDField}")> _
    Public Class USAddressSuggestionType
        Inherits UnparsedUSAddressType

        ''' <summary>
        ''' Starts with the base address text, then appends AddressID with no label or separator, so
        ''' ID "A1" after Zip4 "6789" ends the text "&lt;BR/&gt;Zip4 6789A1".
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(500)
            Try
                sb.Append(MyBase.ToString)
                ' A Nothing ID adds nothing, leaving just the base address.
                If Not m_addressIDField Is Nothing Then
                    sb.Append(m_addressIDField)
                End If
                Return sb.ToString
            Catch ex As Exception
                Return sb.ToString
            End Try
        End Function

        Private m_addressIDField As String

        Property AddressID() As String
            Get
                Return Me.m_addressIDField
            End Get
            Set(value As String)
                Me.m_addressIDField = value
            End Set
        End Property

        ''' <summary>
        ''' Runs the base constructor for the six address parts first, then sets AddressID; this
        ''' class has no parameterless constructor.
        ''' </summary>
        Public Sub New(ByVal addressID As String, ByVal addressLine As String, _
                       ByVal suite As String, ByVal city As String, _
                       ByVal state As String, ByVal zip As String, _
                       ByVal zip4 As String)
            MyBase.New(addressLine, suite, city, state, zip, zip4)
            Me.AddressID = addressID
        End Sub

    End Class

    ''' <summary>
    ''' Code and text pair returned by the service calls; used as Results in the submit, cancel,
    ''' query, resubmit, schedule and authenticate responses.
    ''' </summary>
    <Serializable()> _
    <DebuggerDisplay("Result: {Code} {Value}")> _
    Public Class Result
        ''' <summary>
        ''' Numeric code and text value; the shown code attaches no meaning to particular codes.
        ''' </summary>
        Private m_codeField As Integer
        Private m_valueField As String

        Property Code() As Integer

            Get
                Return Me.m_codeField
            End Get
            Set(ByVal value As Integer)
                Me.m_codeField = value
            End Set

        End Property

        Property Value() As String
            Get
                Return Me.m_valueField
            End Get
            Set(ByVal value As String)
                Me.m_valueField = value
            End Set
        End Property

        ''' <summary>
        ''' With code 0 and value "OK" returns "Code : 0 Value: OK"; a Nothing value prints as empty
        ''' after the label.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return "Code : " & Me.m_codeField.ToString & " Value: " & EntityWELRAVIOServices.Utility.DefaultString(Me.m_valueField)
        End Function

        Public Sub New()
        End Sub
        ''' <summary>
        ''' Stores value and code straight into the fields; the parameterless form leaves code 0 and
        ''' value Nothing.
        ''' </summary>
        Public Sub New(ByVal pintCode As Integer, ByVal pstrValue As String)

            Me.m_valueField = pstrValue
            m_codeField = pintCode
        End Sub

    End Class

#Region "ResultsCustomerHardware" ' REF: 32

    ' REF8.1
    <Serializable()> _
    <DebuggerDisplay("Cust Hdware: Category={Category}, MAC={MACAddress}, Serial#={SerialNumber}")> _
    Public Class CustomerHardwareType
        ''' <summary>
        ''' Uses &lt;BR&gt; rather than &lt;BR/&gt;; MACAddress and SerialNumber of Nothing
        ''' concatenate as empty, and Category prints its enum name even when CategorySpecified is
        ''' False.
        ''' </summary>
        Public Overrides Function ToString() As String

            Return "<BR>Customer Hardware<BR>Category " & Me.Category.ToString & "<BR>CategoryFieldSpecified " & _
                Me.CategorySpecified.ToString & "<BR>MAC Address " & Me.MACAddress & _
                "<BR>SerialNumberField " & Me.SerialNumber & "<BR>"

        End Function

        ''' <summary>
        ''' Hardware category, defaulting to m_CableCARD, the enum's 0.
        ''' </summary>
        Private m_categoryField As HardwareCategoryEnum
        Property Category() As HardwareCategoryEnum
            Get
                Return Me.m_categoryField
            End Get
            Set(ByVal Value As HardwareCategoryEnum)
                Me.m_categoryField = Value
            End Set
        End Property

        ''' <summary>
        ''' Companion to Category, whose default m_CableCARD is indistinguishable from a real choice
        ''' without this flag.
        ''' </summary>
        Private m_categoryFieldSpecified As Boolean
        Property CategorySpecified() As Boolean
            Get
                Return Me.m_categoryFieldSpecified
            End Get
            Set(Value As Boolean)
                Me.m_categoryFieldSpecified = Value
            End Set
        End Property

        ''' <summary>
        ''' MAC address and serial number are plain strings with no format check.
        ''' </summary>
        Private m_mACAddressField As String
        Property MACAddress() As String
            Get
                Return Me.m_mACAddressField
            End Get
            Set(Value As String)
                Me.m_mACAddressField = Value
            End Set
        End Property

        Private m_serialNumberField As String
        Property SerialNumber() As String
            Get
                Return Me.m_serialNumberField
            End Get
            Set(Value As String)
                Me.m_serialNumberField = Value
            End Set
        End Property
        ''' <summary>
        ''' Parameterless form leaves Category m_CableCARD with CategorySpecified False and both
        ''' strings Nothing.
        ''' </summary>
        Public Sub New()
        End Sub

        'NEW - Added to account for new paramenteres passed from F1 to Business Rules to Calling Applications
        Public Sub New(ByVal pobjCategory As HardwareCategoryEnum, _
                       ByVal pblnCategorySpecified As Boolean, _
                       ByVal pstrMACAddress As String, _
                       ByVal pstrSerialNumber As String)

            ' Writes straight into the fields, skipping the property setters.
            Me.m_categoryField = pobjCategory
            Me.m_categoryFieldSpecified = pblnCategorySpecified
            Me.m_mACAddressField = pstrMACAddress
            Me.m_serialNumberField = pstrSerialNumber
        End Sub


    End Class

#End Region

#Region "ResultsEligibility" ' REF: 32

    ' REF7.9
    <Serializable()> _
    <DebuggerDisplay("EligibilityType: Account {_accountNumber}, Credit Class {_creditClassField}")> _
    Public Class EligibilityType
        ' REF8.5: Nothing set in source code

        Public Sub New()
        End Sub

        ' REF8.6
        Public Sub New(ByVal pstraccountNumber As String, _
                       ByVal pintbillingCycle As Integer, _
                       ByVal pblnbillingCycleFieldSpecified As Boolean, _
                       ByVal pdecdepositAmountField As Decimal, _
                       ByVal pblndepositAmountFieldSpecified As Boolean, _
                       ByVal pstrcreditClassField As String)

            ' Copies the six arguments into the fields as given.
            m_accountNumber = pstraccountNumber
            m_billingCycle = pintbillingCycle
            m_billingCycleFieldSpecified = pblnbillingCycleFieldSpecified
            m_depositAmountField = pdecdepositAmountField
            m_depositAmountFieldSpecified = pblndepositAmountFieldSpecified
            m_creditClassField = pstrcreditClassField

        End Sub


        Private m_accountNumber As String
        Property accountNumber() As String

            Get
                Return Me.m_accountNumber
            End Get
            Set(ByVal value As String)
                Me.m_accountNumber = value
            End Set
        End Property
        ''' <summary>
        ''' Explicit initialisers restate the defaults: 0 for the cycle, and False for its Specified
        ''' flag below.
        ''' </summary>
        Private m_billingCycle As Integer = 0
        ' REF7.8
        Property billingCycle() As Integer

            Get
                Return Me.m_billingCycle
            End Get
            Set(ByVal value As Integer)
                Me.m_billingCycle = value
            End Set
        End Property
        Private m_billingCycleFieldSpecified As Boolean = False
        Property billingCycleFieldSpecified() As Boolean

            Get
                Return Me.m_billingCycleFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.m_billingCycleFieldSpecified = value
            End Set
        End Property
        ''' <summary>
        ''' Deposit starts at 0 with its Specified flag False; the property keeps the Field suffix,
        ''' so callers use depositAmountField.
        ''' </summary>
        Private m_depositAmountField As Decimal = 0
        Property depositAmountField() As Decimal

            Get
                Return Me.m_depositAmountField
            End Get
            Set(ByVal value As Decimal)
                Me.m_depositAmountField = value
            End Set
        End Property
        Private m_depositAmountFieldSpecified As Boolean = False
        Property depositAmountFieldSpecified() As Boolean

            Get
                Return Me.m_depositAmountFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.m_depositAmountFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Credit class as free text, Nothing until set.
        ''' </summary>
        Private m_creditClassField As String
        Property creditClassField() As String

            Get
                Return Me.m_creditClassField
            End Get
            Set(ByVal value As String)
                Me.m_creditClassField = value
            End Set
        End Property


        ''' <summary>
        ''' Shows only the account number and billing cycle; deposit and credit class are left out.
        ''' With account "A1" and cycle 15 it returns
        ''' "&lt;BR&gt;Eligibility&lt;BR/&gt;accountNumber:A1 billingCycle:15".
        ''' </summary>
        Public Overrides Function ToString() As String
            Return String.Format("<BR>Eligibility<BR/>accountNumber:{0} billingCycle:{1}", _
                                    Utility.DefaultString(m_accountNumber), m_billingCycle)
        End Function

    End Class
#End Region

#Region "2.0 Added for Auth Response"

    ' REF1
    <Serializable()> _
    <DebuggerDisplay("Auth Field: ID={_authFieldID} Name={_name}")> _
    Public Class AuthFieldType

        Public Sub New()
        End Sub
        'REF2
        Public Sub New(ByVal pstrauthFieldID As String, _
                       ByVal pstrname As String, _
                       ByVal pblnprivateField As Boolean, _
                       ByVal pblnbooleanField As Boolean, _
                       ByVal pintmaxLen As Integer, _
                       ByVal pstrdescription As String)

            ' Stores all six arguments into the fields as given.
            m_authFieldID = pstrauthFieldID
            m_name = pstrname
            m_privateField = pblnprivateField
            m_booleanField = pblnbooleanField
            m_maxLen = pintmaxLen
            m_description = pstrdescription

        End Sub


        Private m_authFieldID As String
        Property authFieldID() As String

            Get
                Return Me.m_authFieldID
            End Get
            Set(ByVal value As String)
                Me.m_authFieldID = value
            End Set

        End Property
        Private m_name As String
        Property name() As String

            Get
                Return Me.m_name
            End Get
            Set(ByVal value As String)
                Me.m_name = value
            End Set

        End Property
        ''' <summary>
        ''' privateField and booleanField start False and maxLen 0 through explicit initialisers,
        ''' matching the language defaults.
        ''' </summary>
        Private m_privateField As Boolean = False
        Property privateField() As Boolean

            Get
                Return Me.m_privateField
            End Get
            Set(ByVal value As Boolean)
                Me.m_privateField = value
            End Set

        End Property
        Private m_booleanField As Boolean = False
        Property booleanField() As Boolean

            Get
                Return Me.m_booleanField
            End Get
            Set(ByVal value As Boolean)
                Me.m_booleanField = value
            End Set

        End Property
        Private m_maxLen As Integer = 0
        Property maxLen() As Integer

            Get
                Return Me.m_maxLen
            End Get
            Set(ByVal value As Integer)
                Me.m_maxLen = value
            End Set

        End Property
        ''' <summary>
        ''' Description text, Nothing until set; ToString does not print it.
        ''' </summary>
        Private m_description As String
        Property description() As String

            Get
                Return Me.m_description
            End Get
            Set(ByVal value As String)
                Me.m_description = value
            End Set

        End Property

        ''' <summary>
        ''' Only ID and name appear; String.Format turns Nothing arguments into empty text, so ID
        ''' "3" with no name gives "authFieldID:3 name:".
        ''' </summary>
        Public Overrides Function ToString() As String
            Return String.Format("authFieldID:{0} name:{1}", m_authFieldID, m_name)
        End Function


    End Class

#End Region

#Region "2.0 Updatesfor QueryOffersWELRAVIOResults You need to add these also in authfieldType class "

    ''' <summary>
    ''' Set of authentication fields: standard ones named by StandardAuthFieldEnum plus custom ones
    ''' described by AuthFieldType.
    ''' </summary>
    <Serializable()> _
    <DebuggerDisplay("Auth Field: {StandardAuth.Count} standard fields, {CustomAuth.Count} Custom Fields")> _
    Public Class AuthFieldDefinitionType
        ''' <summary>
        ''' Standard field codes; Nothing until set, since the parameterless constructor creates no
        ''' list.
        ''' </summary>
        Private m_standardAuthFieldEnum As List(Of StandardAuthFieldEnum)
        Public Property StandardAuth() As List(Of StandardAuthFieldEnum)
            Get
                Return Me.m_standardAuthFieldEnum
            End Get
            Set(value As List(Of StandardAuthFieldEnum))
                Me.m_standardAuthFieldEnum = value
            End Set
        End Property

        ''' <summary>
        ''' Custom field definitions, each printed through AuthFieldType.ToString as its ID and
        ''' name.
        ''' </summary>
        Private m_customAuthField As List(Of AuthFieldType)
        Public Property CustomAuth() As List(Of AuthFieldType)
            Get
                Return Me.m_customAuthField
            End Get
            Set(value As List(Of AuthFieldType))
                Me.m_customAuthField = value
            End Set
        End Property

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Keeps the two lists as passed, so later changes made by the caller show through.
        ''' </summary>
        Public Sub New(ByVal plstStandardAuth As List(Of StandardAuthFieldEnum), ByVal plstCustom As List(Of AuthFieldType))
            Me.m_standardAuthFieldEnum = plstStandardAuth
            Me.m_customAuthField = plstCustom
        End Sub

        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(1000)
            Try
                sb.Append("<BR/>AuthFieldDefinition")
                If Not Me.m_standardAuthFieldEnum Is Nothing Then

                    For Each standard As StandardAuthFieldEnum In Me.StandardAuth
                        ' Casting to System.Enum before ToString still yields the member name, for
                        ' example "Standard Field: m_SSN4".
                        sb.Append("<BR/>Standard Field: " & CType(standard, System.Enum).ToString)
                    Next

                End If

                If Not Me.m_customAuthField Is Nothing Then
                    For Each Custom As AuthFieldType In Me.CustomAuth
                        sb.Append("<BR/>custom Field: " & Custom.ToString)
                    Next
                End If

                Return sb.ToString
            Catch ex As Exception
                Return sb.ToString
            End Try
        End Function

    End Class

    ''' <summary>
    ''' Groups authentication field definition sets into one list for new customers and one for
    ''' existing customers.
    ''' </summary>
    <Serializable()> _
    <DebuggerDisplay("Customer Auth Field: {DisplayFunc}")> _
    Public Class CustomerAuthFieldDefinitionType

        ''' <summary>
        ''' Feeds the DebuggerDisplay; with two new-customer definitions and no existing list it
        ''' returns "2 New Customers, No Existing Customers, ".
        ''' </summary>
        Public ReadOnly Property DisplayFunc() As String
            Get
                Dim sb As New System.Text.StringBuilder(200)
                If Me.NewCustomer Is Nothing Then
                    sb.Append("No New Customers, ")
                Else
                    sb.Append(Me.NewCustomer.Count.ToString & " New Customers, ")
                End If
                If Me.ExistingCustomer Is Nothing Then
                    sb.Append("No Existing Customers, ")
                Else
                    sb.Append(Me.ExistingCustomer.Count.ToString & " Existing Customers. ")
                End If
                Return sb.ToString
            End Get
        End Property

        ''' <summary>
        ''' Each list holds whole AuthFieldDefinitionType sets rather than single fields.
        ''' </summary>
        Private m_newCustomerField As List(Of AuthFieldDefinitionType)
        Public Property NewCustomer() As List(Of AuthFieldDefinitionType)
            Get
                Return Me.m_newCustomerField
            End Get
            Set(value As List(Of AuthFieldDefinitionType))
                Me.m_newCustomerField = value
            End Set
        End Property

        Private m_existingCustomerField As List(Of AuthFieldDefinitionType)
        Public Property ExistingCustomer() As List(Of AuthFieldDefinitionType)
            Get
                Return Me.m_existingCustomerField
            End Get
            Set(value As List(Of AuthFieldDefinitionType))
                Me.m_existingCustomerField = value
            End Set
        End Property

        Public Sub New()
        End Sub

        Public Sub New(ByVal plstNew As List(Of AuthFieldDefinitionType), ByVal plstExisting As List(Of AuthFieldDefinitionType))
            Me.m_newCustomerField = plstNew
            Me.m_existingCustomerField = plstExisting
        End Sub

        ''' <summary>
        ''' Prints a New Customer heading and one line per definition, or " Null&lt;BR/&gt;" when
        ''' the list is Nothing, then the same pattern for existing customers.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(1000)
            Try
                sb.Append("<BR/>AuthFieldDefinition")
                sb.Append("<BR/>New Customer:")
                ' The loop variable reuses the property's name; inside the loop it refers to the
                ' single definition, not the list.
                If Not Me.m_newCustomerField Is Nothing Then
                    For Each NewCustomer As AuthFieldDefinitionType In Me.NewCustomer
                        sb.Append("<BR/>New Customer: " & NewCustomer.ToString)
                    Next
                Else
                    sb.Append(" Null<BR/>")
                End If


                sb.Append("<BR/>Existing Customer:")
                If Not Me.m_existingCustomerField Is Nothing Then
                    For Each ExistingCustomer As AuthFieldDefinitionType In Me.ExistingCustomer
                        sb.Append("<BR/>Existing Customer: " & ExistingCustomer.ToString)
                    Next

                Else
                    sb.Append(" Null<BR/>")
                End If

                Return sb.ToString
            Catch ex As Exception
                Return sb.ToString
            End Try
        End Function

    End Class

    ' <REF1 - NewCustomer>
    <Serializable()> _
    <DebuggerDisplay("NewCustomer: {_moveDateField}")> _
    Public Class NewCustomerType
        ''' <summary>
        ''' Move date kept as a String, so no date parsing or format check happens here.
        ''' </summary>
        Private m_moveDateField As String
        Public Property MoveDate() As String
            Get
                Return Me.m_moveDateField
            End Get
            Set(value As String)
                Me.m_moveDateField = value
            End Set
        End Property
        ''' <summary>
        ''' Parameterless form leaves MoveDate Nothing.
        ''' </summary>
        Public Sub New()
        End Sub
        Public Sub New(ByVal pstrMoveDate As String)
            MoveDate = pstrMoveDate
        End Sub
        Public Overrides Function ToString() As String
            ' With MoveDate unset returns "<BR/>NewCustomer Move Date: ".
            Return "<BR/>NewCustomer Move Date: " & Utility.DefaultString(Me.m_moveDateField)
        End Function

    End Class
#End Region

End Class
