' Defines the serializable data contracts exchanged by the coupon services. They cover redeeming a
' coupon, checking one coupon's status, reading an account's redemption history, fetching a
' customer's addresses, and looking up or redeeming a gift card. Every request class derives from
' ProviderRequests and every response from ProviderResults, and each response pairs a ResultCoupon
' outcome with its payload, so the outcome codes travel beside whatever data was filled. All types
' are nested inside CouponServices and keep their state only in private backing fields behind
' get/set properties. No setter validates, so defaults such as 0, Nothing, ChrW(0) and
' Date.MinValue pass through unchanged.
#Region "Imports"
Imports System.Xml.Serialization
#End Region
''' <summary>
''' SerializableAttribute applies only to the type it marks, not to types nested inside it, so each
''' nested class below carries its own attribute. Binary serialization walks the private fields
''' rather than the properties, so renaming a backing field changes the serialized form even when
''' the public property keeps its name.
''' </summary>
<Serializable()> _
Public Class CouponServices

    ''' <summary>
    ''' No member has the value 0. A request whose ChannelType is never set holds 0, which matches
    ''' neither m_CSR nor m_DraviVio.
    ''' </summary>
    Public Enum ChannelType
        ''' <summary>
        ''' Binary serialization stores an enum as its number, while XmlSerializer writes the member
        ''' name. Changing either the literal or the name therefore alters how requests that were
        ''' already written decode.
        ''' </summary>
        m_CSR = 1
        m_DraviVio = 2
    End Enum
    ''' <summary>
    ''' The values are distinct powers of two but the enum has no FlagsAttribute, so a combination
    ''' such as m_Active Or m_Redeemed (1 Or 8 = 9) names no member and prints as "9". The four
    ''' values equal the first four of CouponStatus (1, 2, 4, 8), so a CType between the two enums
    ''' keeps Active, Expired, InActive and Redeemed aligned. The default 0 has no member here.
    ''' </summary>
    Public Enum CouponServiceStatus
        m_Active = 1
        m_Expired = 2
        m_InActive = 4
        m_Redeemed = 8
    End Enum

    ''' <summary>
    ''' With no explicit values, m_Informational is 0 and m_Error is 1, so a ResultCoupon whose Type
    ''' is never assigned reads as informational.
    ''' </summary>
    Public Enum ResultTypeCoupon
        m_Informational
        m_Error
    End Enum

    ''' <summary>
    ''' m_Success is 0, the default of every unset enum field, so a new ResultCoupon reports success
    ''' until ReturnCode is assigned. The codes run 0 to 5 without gaps, and casting an Integer
    ''' outside that range to this enum still succeeds but yields a value that matches no member.
    ''' </summary>
    Public Enum ResultReturnCodeCoupon
        m_Success = 0
        m_NoDataFound = 1
        m_InvalidXml = 2
        m_BusinessRuleNotMet = 3
        m_Exception = 4
        m_DatabaseError = 5
    End Enum


#Region "RetentionCouponIntegration"

#Region "Redeem Coupon"

    ''' <summary>
    ''' CouponRedemption Service
    ''' Created : 28/02/2012
    ''' CouponRedemptionRequest
    ''' CouponRedemptionResponse
    ''' CouponRedemptionResult
    ''' Coupon email redemption - adjust event code comparison
    ''' added : 24/07/2013
    ''' RedeemedEvent
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class CouponRedemptionRequest
        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements IProviderParameters

#Region "Properties"

        ''' <summary>
        ''' These are the private backing fields of the redemption request. Every property below
        ''' reads and writes one of them unchanged, except CSROverrideFlag, which converts between a
        ''' Char and the String stored in m_csrOverrideFlagField.
        ''' </summary>
        Private m_accountIdField As String

        Private m_couponIdField As String

        Private m_csrIdField As String

        Private m_csrLocationField As String

        Private m_csrRoleField As String

        Private m_csrFirstNameField As String

        Private m_csrLastNameField As String

        ''' <summary>
        ''' Stored as a String although the public CSROverrideFlag property is a Char. Binary
        ''' serialization writes this String, while the property exposes only its first character.
        ''' </summary>
        Private m_csrOverrideFlagField As String

        Private m_csrOverrideReasonField As String

        ''' <summary>
        ''' Requests carry the channel as this enum, but results report it as the String
        ''' RedemptionChannel, and no member in these types converts one into the other.
        ''' </summary>
        Private m_channelTypeField As ChannelType

#End Region

        ''' <summary>
        ''' Account and coupon identifiers are Strings, so leading zeros or letters pass through
        ''' untouched and no format check happens at this level.
        ''' </summary>
        Public Property AccountId() As String
            Get
                Return Me.m_accountIdField
            End Get
            Set(ByVal value As String)
                Me.m_accountIdField = value
            End Set
        End Property

        Public Property CouponId() As String
            Get
                Return Me.m_couponIdField
            End Get
            Set(ByVal value As String)
                Me.m_couponIdField = value
            End Set
        End Property

        ''' <summary>
        ''' The five CSR properties have counterparts with the same names in CouponRedemptionResult,
        ''' where the id is spelled CSRID, so a result can carry the same values back. Visual Basic
        ''' is case-insensitive, so code that uses either spelling compiles.
        ''' </summary>
        Public Property CSRId() As String
            Get
                Return Me.m_csrIdField
            End Get
            Set(ByVal value As String)
                Me.m_csrIdField = value
            End Set
        End Property

        Public Property CSRLocation() As String
            Get
                Return Me.m_csrLocationField
            End Get
            Set(ByVal value As String)
                Me.m_csrLocationField = value
            End Set
        End Property

        Public Property CSRRole() As String
            Get
                Return Me.m_csrRoleField
            End Get
            Set(ByVal value As String)
                Me.m_csrRoleField = value
            End Set
        End Property

        Public Property CSRFirstName() As String
            Get
                Return Me.m_csrFirstNameField
            End Get
            Set(ByVal value As String)
                Me.m_csrFirstNameField = value
            End Set
        End Property

        Public Property CSRLastName() As String
            Get
                Return Me.m_csrLastNameField
            End Get
            Set(ByVal value As String)
                Me.m_csrLastNameField = value
            End Set
        End Property

        ''' <summary>
        ''' The getter applies CChar to the stored String, which returns its first character, and
        ''' CChar of Nothing or an empty string gives ChrW(0). Reading the property before any set
        ''' therefore returns ChrW(0) instead of throwing. The setter applies CStr, so after any set
        ''' the field holds a one-character string: assigning "Y"c stores "Y" and reads back as
        ''' "Y"c.
        ''' </summary>
        Public Property CSROverrideFlag() As Char
            Get
                Return CChar(Me.m_csrOverrideFlagField)
            End Get
            Set(ByVal value As Char)
                Me.m_csrOverrideFlagField = CStr(value)
            End Set
        End Property

        ''' <summary>
        ''' This free text is independent of the flag, and nothing here ties the two together. A
        ''' reason can exist while the flag is still ChrW(0), and the reverse is also possible.
        ''' </summary>
        Public Property CSROverrideReason() As String
            Get
                Return Me.m_csrOverrideReasonField
            End Get
            Set(ByVal value As String)
                Me.m_csrOverrideReasonField = value
            End Set
        End Property

        Public Property ChannelType() As ChannelType
            Get
                Return Me.m_channelTypeField
            End Get
            Set(ByVal value As ChannelType)
                Me.m_channelTypeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Result holds the outcome codes and CouponRedemptionResult holds the redemption details. Both
    ''' start as Nothing and stay that way until assigned, so a reader must check each one before
    ''' dereferencing it.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class CouponRedemptionResponse
        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults

#Region "Properties"

        Private m_resultField As ResultCoupon

        Private m_couponRedemptionResultField As CouponRedemptionResult

#End Region

        Public Property Result() As ResultCoupon
            Get
                Return Me.m_resultField
            End Get
            Set(ByVal value As ResultCoupon)
                Me.m_resultField = value
            End Set
        End Property

        Public Property CouponRedemptionResult() As CouponRedemptionResult
            Get
                Return Me.m_couponRedemptionResultField
            End Get
            Set(ByVal value As CouponRedemptionResult)
                Me.m_couponRedemptionResultField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds the details of one redemption. It is returned inside CouponRedemptionResponse and,
    ''' under the property name GiftCardRedemptionResult, inside GiftCardRedemptionResponse. Its
    ''' value-typed members cannot be Nothing: an unset RedemptionStatus is ChrW(0),
    ''' AdjustmentAmount is 0 and RedemptionDate is Date.MinValue. An unfilled value is therefore
    ''' indistinguishable from one that was explicitly set to those defaults.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class CouponRedemptionResult

#Region "Properties"

        Private m_accountIdField As String

        Private m_couponIdField As String

        Private m_cSRIDField As String

        ''' <summary>
        ''' A single status character. It holds ChrW(0) until it is assigned.
        ''' </summary>
        Private m_redemptionStatusField As Char

        ''' <summary>
        ''' Decimal keeps the amount exact in base ten, so 0.10 plus 0.20 is exactly 0.30, with none
        ''' of the binary rounding a Double would introduce.
        ''' </summary>
        Private m_adjustmentAmountField As Decimal

        Private m_redemptionDateField As Date

        Private m_confirmationNumberField As String

        Private m_cSRLocationField As String

        Private m_cSRRoleField As String

        Private m_cSRFirstNameField As String

        Private m_cSRLastNameField As String

        Private m_couponDescriptionField As String

        ''' <summary>
        ''' Holds Nothing until it is assigned, which differs from an empty array. Code that
        ''' enumerates RedeemedEvents must handle both cases.
        ''' </summary>
        Private m_redeemedEventsField() As RedeemedEvent

        ''' <summary>
        ''' ConfirmationMessage and ValidationFailureMessage are separate Strings. Nothing here
        ''' keeps only one of them filled, so both can be set or both can be Nothing.
        ''' </summary>
        Private m_confirmationMessageField As String

        Private m_validationFailureMessageField As String

#End Region

        Public Property AccountId() As String
            Get
                Return m_accountIdField
            End Get
            Set(ByVal value As String)
                m_accountIdField = value
            End Set
        End Property

        Public Property CouponId() As String
            Get
                Return m_couponIdField
            End Get
            Set(ByVal value As String)
                m_couponIdField = value
            End Set
        End Property

        Public Property CSRID() As String
            Get
                Return m_cSRIDField
            End Get
            Set(ByVal value As String)
                m_cSRIDField = value
            End Set
        End Property

        Public Property RedemptionStatus() As Char
            Get
                Return m_redemptionStatusField
            End Get
            Set(ByVal value As Char)
                m_redemptionStatusField = value
            End Set
        End Property

        Public Property AdjustmentAmount() As Decimal
            Get
                Return m_adjustmentAmountField
            End Get
            Set(ByVal value As Decimal)
                m_adjustmentAmountField = value
            End Set
        End Property

        ''' <summary>
        ''' Date is a value type, so an unset redemption date reads as Date.MinValue rather than
        ''' Nothing. Compare against Date.MinValue to detect that case.
        ''' </summary>
        Public Property RedemptionDate() As Date
            Get
                Return Me.m_redemptionDateField
            End Get
            Set(ByVal value As Date)
                Me.m_redemptionDateField = value
            End Set
        End Property

        ''' <summary>
        ''' Kept as a String, so confirmation numbers that have leading zeros or letters survive
        ''' unchanged.
        ''' </summary>
        Public Property ConfirmationNumber() As String
            Get
                Return m_confirmationNumberField
            End Get
            Set(ByVal value As String)
                m_confirmationNumberField = value
            End Set
        End Property

        Public Property CSRLocation() As String
            Get
                Return m_cSRLocationField
            End Get
            Set(ByVal value As String)
                m_cSRLocationField = value
            End Set
        End Property

        Public Property CSRRole() As String
            Get
                Return m_cSRRoleField
            End Get
            Set(ByVal value As String)
                m_cSRRoleField = value
            End Set
        End Property

        Public Property CSRFirstName() As String
            Get
                Return m_cSRFirstNameField
            End Get
            Set(ByVal value As String)
                m_cSRFirstNameField = value
            End Set
        End Property

        Public Property CSRLastName() As String
            Get
                Return m_cSRLastNameField
            End Get
            Set(ByVal value As String)
                m_cSRLastNameField = value
            End Set
        End Property

        Public Property CouponDescription() As String
            Get
                Return m_couponDescriptionField
            End Get
            Set(ByVal value As String)
                m_couponDescriptionField = value
            End Set
        End Property

        Public Property ConfirmationMessage() As String
            Get
                Return m_confirmationMessageField
            End Get
            Set(ByVal value As String)
                m_confirmationMessageField = value
            End Set
        End Property

        Public Property ValidationFailureMessage() As String
            Get
                Return m_validationFailureMessageField
            End Get
            Set(ByVal value As String)
                m_validationFailureMessageField = value
            End Set
        End Property

        ''' <summary>
        ''' The getter returns the stored array itself, so changing an element through that
        ''' reference changes this result. The setter keeps the caller's array reference without
        ''' copying it.
        ''' </summary>
        Public Property RedeemedEvents() As RedeemedEvent()
            Get
                Return Me.m_redeemedEventsField
            End Get
            Set(ByVal value As RedeemedEvent())
                Me.m_redeemedEventsField = value
            End Set

        End Property

    End Class

    ''' <summary>
    ''' One event entry of a redemption, made of two Strings and a Char marker.
    ''' RedeemedEventCouponStatus and RedeemedEventCustomerRedemptionHistory have the same three
    ''' properties but are distinct types. An array of one class therefore cannot be assigned to a
    ''' property typed for another, and moving data between them needs element-by-element copying.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class RedeemedEvent

        Private m_eventCodeField As String

        Private m_eventTitleField As String

        ''' <summary>
        ''' Stored directly as a Char, which defaults to ChrW(0). The history variant keeps the same
        ''' marker in a String instead.
        ''' </summary>
        Private m_isRedeemedField As Char

        Public Property EventCode() As String
            Get
                Return Me.m_eventCodeField
            End Get
            Set(ByVal value As String)
                Me.m_eventCodeField = value
            End Set
        End Property

        Public Property EventTitle() As String
            Get
                Return Me.m_eventTitleField
            End Get
            Set(ByVal value As String)
                Me.m_eventTitleField = value
            End Set
        End Property

        Public Property IsRedeemed() As Char
            Get
                Return Me.m_isRedeemedField
            End Get
            Set(ByVal value As Char)
                Me.m_isRedeemedField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Pairs a confirmation text with an invalid-redemption text in one object.
    ''' CouponRedemptionResult holds similar text in its own ConfirmationMessage and
    ''' ValidationFailureMessage members rather than through this type.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class RedemptionMessage

        Private m_confirmationMessageField As String

        ''' <summary>
        ''' The field spells "message" in lower case, while the property is named
        ''' InvalidRedemptionMessage. Binary serialization records field names, so changing this
        ''' field's casing would change the serialized form.
        ''' </summary>
        Private m_invalidRedemptionmessageField As String

        Public Property ConfirmationMessage() As String
            Get
                Return Me.m_confirmationMessageField
            End Get
            Set(ByVal value As String)
                Me.m_confirmationMessageField = value
            End Set
        End Property

        Public Property InvalidRedemptionMessage() As String
            Get
                Return Me.m_invalidRedemptionmessageField
            End Get
            Set(ByVal value As String)
                Me.m_invalidRedemptionmessageField = value
            End Set
        End Property

    End Class

#End Region

#Region "GetCouponStatus"
    ''' <summary>
    ''' CouponStatus
    ''' Created:29/03/2012
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class GetCouponStatusRequest
        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements IProviderParameters

#Region "Properties"

        ''' <summary>
        ''' Status is requested with an account, a coupon and a channel. The same pair of
        ''' identifiers appears in GiftCardLookupRequest, which has no channel.
        ''' </summary>
        Private m_accountIdField As String

        Private m_couponIdField As String

        Private m_channelTypeField As ChannelType

#End Region

        ''' <summary>
        ''' The property names in this request begin in lower case (accountId, couponID,
        ''' channelType), unlike AccountId and CouponId in CouponRedemptionRequest. Visual Basic
        ''' callers are unaffected because the language is case-insensitive. When XmlSerializer
        ''' writes this class, however, element names default to property names, so changing the
        ''' casing changes the XML that is produced and expected.
        ''' </summary>
        Public Property accountId() As String
            Get
                Return Me.m_accountIdField
            End Get
            Set(ByVal value As String)
                Me.m_accountIdField = value
            End Set
        End Property

        Public Property couponID() As String
            Get
                Return Me.m_couponIdField
            End Get
            Set(ByVal value As String)
                Me.m_couponIdField = value
            End Set
        End Property

        Public Property channelType() As ChannelType
            Get
                Return Me.m_channelTypeField
            End Get
            Set(ByVal value As ChannelType)
                Me.m_channelTypeField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Holds exactly one CouponStatusResult. GetCustomerRedemptionHistoryResponse, by contrast,
    ''' holds an array of the parallel CustomerRedemptionHistoryResult type.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class GetCouponStatusResponse
        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults

#Region "Properties"

        Private m_resultField As ResultCoupon

        Private m_couponStatusResultField As CouponStatusResult

#End Region

        Public Property Result() As ResultCoupon
            Get
                Return Me.m_resultField
            End Get
            Set(ByVal value As ResultCoupon)
                Me.m_resultField = value
            End Set
        End Property

        Public Property CouponStatusResult() As CouponStatusResult
            Get
                Return Me.m_couponStatusResultField
            End Get
            Set(ByVal value As CouponStatusResult)
                Me.m_couponStatusResultField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Holds the full state of one coupon for one account. It keeps CouponRedemptionStatus as a
    ''' single Char and CouponStatus as the CouponStatus enum. The two are stored independently, and
    ''' nothing here keeps them consistent. The set of members matches
    ''' CustomerRedemptionHistoryResult member for member, but the three arrays use status-specific
    ''' element types.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class CouponStatusResult

#Region "Properties"

        Private m_accountIdField As String

        Private m_couponIdField As String

        Private m_couponDescriptionField As String

        Private m_couponRedemptionStatusField As Char

        ''' <summary>
        ''' Defaults to 0, which is CouponStatus.NewCoupon, so a result whose status was never
        ''' filled reads as a new coupon rather than as unknown.
        ''' </summary>
        Private m_couponStatusField As CouponStatus

        Private m_couponOfferField As Decimal

        ''' <summary>
        ''' Two date ranges are kept: coupon start to end, and activation start to end. Each unset
        ''' Date reads as Date.MinValue, and no member here checks that a start falls before its
        ''' end.
        ''' </summary>
        Private m_couponStartDateField As Date

        Private m_couponEndDateField As Date

        Private m_activationStartDateField As Date

        Private m_activationEndDateField As Date

        ''' <summary>
        ''' AllowedRedemptions and NumberOfOrderedEvents are plain Integers that default to 0.
        ''' Nothing compares them with each other or with the length of RedeemedEvents.
        ''' </summary>
        Private m_allowedRedemptionsField As Integer

        Private m_numberOfOrderedEventsField As Integer

        Private m_exclusionTypeField As String

        Private m_redemptionDateField As Date

        ''' <summary>
        ''' Kept as a String rather than the ChannelType enum used on requests. A value read from
        ''' here must be converted before it can be compared with a request's channel, and no type
        ''' here defines that mapping.
        ''' </summary>
        Private m_redemptionChannelField As String

        Private m_confirmationNumberField As String

        Private m_cSRIDField As String

        Private m_cSRLocationField As String

        Private m_cSRRoleField As String

        Private m_cSRFirstNameField As String

        Private m_cSRLastNameField As String

        ''' <summary>
        ''' All three arrays default to Nothing, so consumers need to treat Nothing and an empty
        ''' array alike when there are no events, rules or attempts.
        ''' </summary>
        Private m_redeemedEventsField() As RedeemedEventCouponStatus

        Private m_businessRuleField() As BusinessRuleCouponStatus

        Private m_redemptionAttemptsField() As RedemptionAttemptCouponStatus


#End Region

        Public Property AccountId() As String
            Get
                Return Me.m_accountIdField
            End Get
            Set(ByVal value As String)
                Me.m_accountIdField = value
            End Set
        End Property

        Public Property CouponId() As String
            Get
                Return Me.m_couponIdField
            End Get
            Set(ByVal value As String)
                Me.m_couponIdField = value
            End Set
        End Property

        Public Property CouponDescription() As String
            Get
                Return Me.m_couponDescriptionField
            End Get
            Set(ByVal value As String)
                Me.m_couponDescriptionField = value
            End Set
        End Property

        Public Property CouponRedemptionStatus() As Char
            Get
                Return Me.m_couponRedemptionStatusField
            End Get
            Set(ByVal value As Char)
                Me.m_couponRedemptionStatusField = value
            End Set
        End Property

        Public Property CouponStatus() As CouponStatus
            Get
                Return Me.m_couponStatusField
            End Get
            Set(ByVal value As CouponStatus)
                Me.m_couponStatusField = value
            End Set
        End Property

        Public Property CouponOffer() As Decimal
            Get
                Return Me.m_couponOfferField
            End Get
            Set(ByVal value As Decimal)
                Me.m_couponOfferField = value
            End Set
        End Property

        Public Property CouponStartDate() As Date
            Get
                Return Me.m_couponStartDateField
            End Get
            Set(ByVal value As Date)
                Me.m_couponStartDateField = value
            End Set
        End Property

        Public Property CouponEndDate() As Date
            Get
                Return Me.m_couponEndDateField
            End Get
            Set(ByVal value As Date)
                Me.m_couponEndDateField = value
            End Set
        End Property

        Public Property ActivationStartDate() As Date
            Get
                Return Me.m_activationStartDateField
            End Get
            Set(ByVal value As Date)
                Me.m_activationStartDateField = value
            End Set
        End Property

        Public Property ActivationEndDate() As Date
            Get
                Return Me.m_activationEndDateField
            End Get
            Set(ByVal value As Date)
                Me.m_activationEndDateField = value
            End Set
        End Property

        Public Property AllowedRedemptions() As Integer
            Get
                Return Me.m_allowedRedemptionsField
            End Get
            Set(ByVal value As Integer)
                Me.m_allowedRedemptionsField = value
            End Set
        End Property

        Public Property NumberOfOrderedEvents() As Integer
            Get
                Return Me.m_numberOfOrderedEventsField
            End Get
            Set(ByVal value As Integer)
                Me.m_numberOfOrderedEventsField = value
            End Set
        End Property

        Public Property ExclusionType() As String
            Get
                Return Me.m_exclusionTypeField
            End Get
            Set(ByVal value As String)
                Me.m_exclusionTypeField = value
            End Set
        End Property

        Public Property RedemptionDate() As Date
            Get
                Return Me.m_redemptionDateField
            End Get
            Set(ByVal value As Date)
                Me.m_redemptionDateField = value
            End Set
        End Property

        Public Property RedemptionChannel() As String
            Get
                Return Me.m_redemptionChannelField
            End Get
            Set(ByVal value As String)
                Me.m_redemptionChannelField = value
            End Set
        End Property

        Public Property ConfirmationNumber() As String
            Get
                Return Me.m_confirmationNumberField
            End Get
            Set(ByVal value As String)
                Me.m_confirmationNumberField = value
            End Set
        End Property

        Public Property CSRID() As String
            Get
                Return Me.m_cSRIDField
            End Get
            Set(ByVal value As String)
                Me.m_cSRIDField = value
            End Set
        End Property

        Public Property CSRLocation() As String
            Get
                Return Me.m_cSRLocationField
            End Get
            Set(ByVal value As String)
                Me.m_cSRLocationField = value
            End Set
        End Property

        Public Property CSRRole() As String
            Get
                Return Me.m_cSRRoleField
            End Get
            Set(ByVal value As String)
                Me.m_cSRRoleField = value
            End Set
        End Property

        Public Property CSRFirstName() As String
            Get
                Return Me.m_cSRFirstNameField
            End Get
            Set(ByVal value As String)
                Me.m_cSRFirstNameField = value
            End Set
        End Property

        Public Property CSRLastName() As String
            Get
                Return Me.m_cSRLastNameField
            End Get
            Set(ByVal value As String)
                Me.m_cSRLastNameField = value
            End Set
        End Property

        ''' <summary>
        ''' Like the other array properties, the getter and setter pass the array reference through
        ''' without copying, so changes to elements are shared with whoever holds the reference.
        ''' </summary>
        Public Property RedeemedEvents() As RedeemedEventCouponStatus()
            Get
                Return Me.m_redeemedEventsField
            End Get
            Set(ByVal value As RedeemedEventCouponStatus())
                Me.m_redeemedEventsField = value
            End Set
        End Property

        Public Property BusinessRule() As BusinessRuleCouponStatus()
            Get
                Return Me.m_businessRuleField
            End Get
            Set(ByVal value As BusinessRuleCouponStatus())
                Me.m_businessRuleField = value
            End Set
        End Property

        Public Property RedemptionAttempts() As RedemptionAttemptCouponStatus()
            Get
                Return Me.m_redemptionAttemptsField
            End Get
            Set(ByVal value As RedemptionAttemptCouponStatus())
                Me.m_redemptionAttemptsField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Has the same shape as RedeemedEvent, with IsRedeemed held directly as a Char that defaults
    ''' to ChrW(0).
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class RedeemedEventCouponStatus

        Private m_eventCodeField As String

        Private m_eventTitleField As String

        Private m_isRedeemedField As Char

        Public Property EventCode() As String
            Get
                Return Me.m_eventCodeField
            End Get
            Set(ByVal value As String)
                Me.m_eventCodeField = value
            End Set
        End Property

        Public Property EventTitle() As String
            Get
                Return Me.m_eventTitleField
            End Get
            Set(ByVal value As String)
                Me.m_eventTitleField = value
            End Set
        End Property

        Public Property IsRedeemed() As Char
            Get
                Return Me.m_isRedeemedField
            End Get
            Set(ByVal value As Char)
                Me.m_isRedeemedField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' A rule identifier and its description, both Strings. BusinessRuleCustomerRedemptionHistory
    ''' holds the same pair as a separate type.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class BusinessRuleCouponStatus

        Private m_ruleIDField As String

        Private m_ruleDescriptionField As String

        Public Property RuleID() As String
            Get
                Return Me.m_ruleIDField
            End Get
            Set(ByVal value As String)
                Me.m_ruleIDField = value
            End Set
        End Property

        Public Property RuleDescription() As String
            Get
                Return Me.m_ruleDescriptionField
            End Get
            Set(ByVal value As String)
                Me.m_ruleDescriptionField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' One redemption attempt: its channel as a String and its invalid-attempt message.
    ''' RedemptionAttemptCustomerRedemptionHistory repeats this shape as a distinct type.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class RedemptionAttemptCouponStatus

        Private m_channelField As String

        Private m_invalidMessageField As String

        Public Property Channel() As String
            Get
                Return Me.m_channelField
            End Get
            Set(ByVal value As String)
                Me.m_channelField = value
            End Set
        End Property

        Public Property InvalidMessage() As String
            Get
                Return Me.m_invalidMessageField
            End Get
            Set(ByVal value As String)
                Me.m_invalidMessageField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' The values 1, 2, 4 and 8 equal those of CouponServiceStatus, and this enum adds 0, 16, 32
    ''' and 64. NewCoupon = 0 is declared after ActivatesInTheFuture, but declaration order does not
    ''' affect values, and 0 is what every unset CouponStatus field holds. There is no
    ''' FlagsAttribute, so a combination such as Active Or Sent (1 Or 32 = 33) names no member.
    ''' Binary serialization keeps the number and XmlSerializer keeps the name, so changing either
    ''' breaks data that was already written.
    ''' </summary>
    Public Enum CouponStatus
        Active = 1
        Expired = 2
        InActive = 4
        Redeemed = 8
        ActivatesInTheFuture = 16
        NewCoupon = 0
        Sent = 32
        Failed = 64
    End Enum

#End Region

#Region "GetCustomerAddress"

    ''' <summary>
    ''' Only an account identifier is sent. The matching response returns a service address and a
    ''' billing address for that account.
    ''' </summary>
    <Serializable()> _
    Public Class GetCustomerAddressRequest
        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements IProviderParameters


#Region "Properties"

        ''' <summary>
        ''' This field lacks the "Field" suffix used by the redemption types. That naming matters
        ''' only to binary serialization and reflection, which see field names.
        ''' </summary>
        Private m_accountId As String

#End Region

        Public Property AccountId() As String
            Get
                Return Me.m_accountId
            End Get
            Set(ByVal value As String)
                Me.m_accountId = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Echoes AccountId and returns two addresses typed as the IAddress interface, so any
    ''' implementation of it can be stored. Both addresses are Nothing until assigned, and nothing
    ''' prevents the service and billing properties from referring to the same object.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class GetCustomerAddressResponse
        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults

#Region "Properties"

        Private m_result As ResultCoupon

        Private m_accountId As String

        Private m_serviceAddress As IAddress

        Private m_billingAddress As IAddress

#End Region

        Public Property Result() As ResultCoupon
            Get
                Return Me.m_result
            End Get
            Set(ByVal value As ResultCoupon)
                Me.m_result = value
            End Set
        End Property

        Public Property AccountId() As String
            Get
                Return Me.m_accountId
            End Get
            Set(ByVal value As String)
                Me.m_accountId = value
            End Set
        End Property

        Public Property ServiceAddress() As IAddress
            Get
                Return Me.m_serviceAddress
            End Get
            Set(ByVal value As IAddress)
                Me.m_serviceAddress = value
            End Set
        End Property

        Public Property BillingAddress() As IAddress
            Get
                Return Me.m_billingAddress
            End Get
            Set(ByVal value As IAddress)
                Me.m_billingAddress = value
            End Set
        End Property
    End Class

#End Region

#Region "GetCustomerRedemptionHistory"
    ''' <summary>
    '''  CustomerRedemptionHistory
    '''  Created 01/04/2012
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class GetCustomerRedemptionHistoryRequest
        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements IProviderParameters

#Region "Properties"

        ''' <summary>
        ''' History is requested per account and channel with no coupon identifier. Like
        ''' GetCouponStatusRequest, this request uses lower-case property names.
        ''' </summary>
        Private m_accountIdField As String

        Private m_channelTypeField As ChannelType

#End Region

        Public Property accountId() As String
            Get
                Return Me.m_accountIdField
            End Get
            Set(ByVal value As String)
                Me.m_accountIdField = value
            End Set
        End Property

        Public Property channelType() As ChannelType
            Get
                Return Me.m_channelTypeField
            End Get
            Set(ByVal value As ChannelType)
                Me.m_channelTypeField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' The payload is an array, and each element carries its own CouponId, so one response can
    ''' describe several coupons. Nothing and an empty array are distinct values of that property.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class GetCustomerRedemptionHistoryResponse
        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults

#Region "Properties"

        Private m_resultField As ResultCoupon

        Private m_couponRedemptionHistoryResultField() As CustomerRedemptionHistoryResult

#End Region

        Public Property Result() As ResultCoupon
            Get
                Return Me.m_resultField
            End Get
            Set(ByVal value As ResultCoupon)
                Me.m_resultField = value
            End Set
        End Property

        ''' <summary>
        ''' The getter returns the stored array itself, and the setter keeps the caller's reference,
        ''' so both sides share the same elements.
        ''' </summary>
        Public Property CouponRedemptionHistoryResult() As CustomerRedemptionHistoryResult()
            Get
                Return Me.m_couponRedemptionHistoryResultField
            End Get
            Set(ByVal value As CustomerRedemptionHistoryResult())
                Me.m_couponRedemptionHistoryResultField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' A member-for-member counterpart of CouponStatusResult, with history-specific element types
    ''' for its three arrays. The same defaults apply: CouponStatus reads NewCoupon, dates read
    ''' Date.MinValue, numbers read 0 and arrays are Nothing.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class CustomerRedemptionHistoryResult

#Region "Properties"

        Private m_accountIdField As String

        Private m_couponIdField As String

        Private m_couponDescriptionField As String

        Private m_couponRedemptionStatusField As Char

        Private m_couponStatusField As CouponStatus

        Private m_couponOfferField As Decimal

        Private m_couponStartDateField As Date

        Private m_couponEndDateField As Date

        Private m_activationStartDateField As Date

        Private m_activationEndDateField As Date

        Private m_allowedRedemptionsField As Integer

        Private m_numberOfOrderedEventsField As Integer

        Private m_exclusionTypeField As String

        Private m_redemptionDateField As Date

        Private m_redemptionChannelField As String

        Private m_confirmationNumberField As String

        Private m_cSRIDField As String

        Private m_cSRLocationField As String

        Private m_cSRRoleField As String

        Private m_cSRFirstNameField As String

        Private m_cSRLastNameField As String

        Private m_redeemedEventsField() As RedeemedEventCustomerRedemptionHistory

        Private m_businessRuleField() As BusinessRuleCustomerRedemptionHistory

        Private m_redemptionAttemptsField() As RedemptionAttemptCustomerRedemptionHistory

#End Region

        Public Property AccountId() As String
            Get
                Return Me.m_accountIdField
            End Get
            Set(ByVal value As String)
                Me.m_accountIdField = value
            End Set
        End Property

        Public Property CouponId() As String
            Get
                Return Me.m_couponIdField
            End Get
            Set(ByVal value As String)
                Me.m_couponIdField = value
            End Set
        End Property

        Public Property CouponDescription() As String
            Get
                Return Me.m_couponDescriptionField
            End Get
            Set(ByVal value As String)
                Me.m_couponDescriptionField = value
            End Set
        End Property

        Public Property CouponRedemptionStatus() As Char
            Get
                Return Me.m_couponRedemptionStatusField
            End Get
            Set(ByVal value As Char)
                Me.m_couponRedemptionStatusField = value
            End Set
        End Property

        Public Property CouponStatus() As CouponStatus
            Get
                Return Me.m_couponStatusField
            End Get
            Set(ByVal value As CouponStatus)
                Me.m_couponStatusField = value
            End Set
        End Property

        Public Property CouponOffer() As Decimal
            Get
                Return Me.m_couponOfferField
            End Get
            Set(ByVal value As Decimal)
                Me.m_couponOfferField = value
            End Set
        End Property

        Public Property CouponStartDate() As Date
            Get
                Return Me.m_couponStartDateField
            End Get
            Set(ByVal value As Date)
                Me.m_couponStartDateField = value
            End Set
        End Property

        Public Property CouponEndDate() As Date
            Get
                Return Me.m_couponEndDateField
            End Get
            Set(ByVal value As Date)
                Me.m_couponEndDateField = value
            End Set
        End Property

        Public Property ActivationStartDate() As Date
            Get
                Return Me.m_activationStartDateField
            End Get
            Set(ByVal value As Date)
                Me.m_activationStartDateField = value
            End Set
        End Property

        Public Property ActivationEndDate() As Date
            Get
                Return Me.m_activationEndDateField
            End Get
            Set(ByVal value As Date)
                Me.m_activationEndDateField = value
            End Set
        End Property

        Public Property AllowedRedemptions() As Integer
            Get
                Return Me.m_allowedRedemptionsField
            End Get
            Set(ByVal value As Integer)
                Me.m_allowedRedemptionsField = value
            End Set
        End Property

        Public Property NumberOfOrderedEvents() As Integer
            Get
                Return Me.m_numberOfOrderedEventsField
            End Get
            Set(ByVal value As Integer)
                Me.m_numberOfOrderedEventsField = value
            End Set
        End Property

        Public Property ExclusionType() As String
            Get
                Return Me.m_exclusionTypeField
            End Get
            Set(ByVal value As String)
                Me.m_exclusionTypeField = value
            End Set
        End Property

        Public Property RedemptionDate() As Date
            Get
                Return Me.m_redemptionDateField
            End Get
            Set(ByVal value As Date)
                Me.m_redemptionDateField = value
            End Set
        End Property

        Public Property RedemptionChannel() As String
            Get
                Return Me.m_redemptionChannelField
            End Get
            Set(ByVal value As String)
                Me.m_redemptionChannelField = value
            End Set
        End Property

        Public Property ConfirmationNumber() As String
            Get
                Return Me.m_confirmationNumberField
            End Get
            Set(ByVal value As String)
                Me.m_confirmationNumberField = value
            End Set
        End Property

        Public Property CSRID() As String
            Get
                Return Me.m_cSRIDField
            End Get
            Set(ByVal value As String)
                Me.m_cSRIDField = value
            End Set
        End Property

        Public Property CSRLocation() As String
            Get
                Return Me.m_cSRLocationField
            End Get
            Set(ByVal value As String)
                Me.m_cSRLocationField = value
            End Set
        End Property

        Public Property CSRRole() As String
            Get
                Return Me.m_cSRRoleField
            End Get
            Set(ByVal value As String)
                Me.m_cSRRoleField = value
            End Set
        End Property

        Public Property CSRFirstName() As String
            Get
                Return Me.m_cSRFirstNameField
            End Get
            Set(ByVal value As String)
                Me.m_cSRFirstNameField = value
            End Set
        End Property

        Public Property CSRLastName() As String
            Get
                Return Me.m_cSRLastNameField
            End Get
            Set(ByVal value As String)
                Me.m_cSRLastNameField = value
            End Set
        End Property

        Public Property RedeemedEvents() As RedeemedEventCustomerRedemptionHistory()
            Get
                Return Me.m_redeemedEventsField
            End Get
            Set(ByVal value As RedeemedEventCustomerRedemptionHistory())
                Me.m_redeemedEventsField = value
            End Set
        End Property

        Public Property BusinessRule() As BusinessRuleCustomerRedemptionHistory()
            Get
                Return Me.m_businessRuleField
            End Get
            Set(ByVal value As BusinessRuleCustomerRedemptionHistory())
                Me.m_businessRuleField = value
            End Set
        End Property

        Public Property RedemptionAttempts() As RedemptionAttemptCustomerRedemptionHistory()
            Get
                Return Me.m_redemptionAttemptsField
            End Get
            Set(ByVal value As RedemptionAttemptCustomerRedemptionHistory())
                Me.m_redemptionAttemptsField = value
            End Set
        End Property

    End Class

    <System.SerializableAttribute()> _
    Public Class RedeemedEventCustomerRedemptionHistory

        Private m_eventCodeField As String

        Private m_eventTitleField As String

        ''' <summary>
        ''' Unlike the other two event classes, this one stores the redeemed marker as a String
        ''' behind a Char property.
        ''' </summary>
        Private m_isRedeemedField As String

        Public Property EventCode() As String
            Get
                Return Me.m_eventCodeField
            End Get
            Set(ByVal value As String)
                Me.m_eventCodeField = value
            End Set
        End Property

        Public Property EventTitle() As String
            Get
                Return Me.m_eventTitleField
            End Get
            Set(ByVal value As String)
                Me.m_eventTitleField = value
            End Set
        End Property

        ''' <summary>
        ''' Uses the same conversion as CSROverrideFlag. The getter returns the first character
        ''' through CChar, or ChrW(0) when the field is Nothing or empty. The setter stores a
        ''' one-character String, so assigning "N"c stores "N" and reads back "N"c.
        ''' </summary>
        Public Property IsRedeemed() As Char
            Get
                Return CChar(Me.m_isRedeemedField)
            End Get
            Set(ByVal value As Char)
                Me.m_isRedeemedField = CStr(value)
            End Set
        End Property

    End Class

    ''' <summary>
    ''' The same RuleID and RuleDescription pair as BusinessRuleCouponStatus, declared as its own
    ''' type so it can serve as the element type of the history result's BusinessRule array.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class BusinessRuleCustomerRedemptionHistory

        Private m_ruleIDField As String

        Private m_ruleDescriptionField As String

        Public Property RuleID() As String
            Get
                Return Me.m_ruleIDField
            End Get
            Set(ByVal value As String)
                Me.m_ruleIDField = value
            End Set
        End Property

        Public Property RuleDescription() As String
            Get
                Return Me.m_ruleDescriptionField
            End Get
            Set(ByVal value As String)
                Me.m_ruleDescriptionField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' The same Channel and InvalidMessage pair as RedemptionAttemptCouponStatus, used as the
    ''' element type of the history result's RedemptionAttempts array.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class RedemptionAttemptCustomerRedemptionHistory

        Private m_channelField As String

        Private m_invalidMessageField As String

        Public Property Channel() As String
            Get
                Return Me.m_channelField
            End Get
            Set(ByVal value As String)
                Me.m_channelField = value
            End Set
        End Property

        Public Property InvalidMessage() As String
            Get
                Return Me.m_invalidMessageField
            End Get
            Set(ByVal value As String)
                Me.m_invalidMessageField = value
            End Set
        End Property

    End Class

#End Region


#Region "GiftCardLookup"

    ''' <summary>
    ''' Services/PIN
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class GiftCardLookupRequest
        Inherits DraviVio.CommonEntities.Library.ProviderRequests
        Implements IProviderParameters

#Region "Properties"

        ''' <summary>
        ''' The lookup takes an account and a coupon identifier, both Strings, with no channel and
        ''' no CSR details.
        ''' </summary>
        Private m_accountId As String

        Private m_couponId As String

#End Region

        Public Property AccountId() As String
            Get
                Return Me.m_accountId
            End Get
            Set(ByVal value As String)
                Me.m_accountId = value
            End Set
        End Property

        Public Property CouponId() As String
            Get
                Return Me.m_couponId
            End Get
            Set(ByVal value As String)
                Me.m_couponId = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Services/PIN
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class GiftCardLookupResponse
        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults

#Region "Properties"

        ''' <summary>
        ''' The lookup response echoes both identifiers and adds CouponType as a plain String. No
        ''' enum restricts its values, so code that branches on it compares text.
        ''' </summary>
        Private m_result As ResultCoupon

        Private m_accountId As String

        Private m_couponId As String

        Private m_couponType As String

#End Region

        Public Property Result() As ResultCoupon
            Get
                Return Me.m_result
            End Get
            Set(ByVal value As ResultCoupon)
                Me.m_result = value
            End Set
        End Property

        Public Property AccountId() As String
            Get
                Return Me.m_accountId
            End Get
            Set(ByVal value As String)
                Me.m_accountId = value
            End Set
        End Property

        Public Property CouponId() As String
            Get
                Return Me.m_couponId
            End Get
            Set(ByVal value As String)
                Me.m_couponId = value
            End Set
        End Property

        Public Property CouponType() As String
            Get
                Return Me.m_couponType
            End Get
            Set(ByVal value As String)
                Me.m_couponType = value
            End Set
        End Property
    End Class

#End Region

#Region "GiftCardRedemption"

    ''' <summary>
    ''' Services/PIN
    ''' Created :  03/03/2012
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class GiftCardRedemptionRequest
        Inherits CouponRedemptionRequest

#Region "Properties"

        ''' <summary>
        ''' Gift card redemption inherits every CouponRedemptionRequest member, including the CSR
        ''' properties, ChannelType and the Char-to-String handling of CSROverrideFlag, and adds a
        ''' single IAddress. An instance can therefore be passed wherever a CouponRedemptionRequest
        ''' is expected.
        ''' </summary>
        Private m_address As IAddress

#End Region

        Public Property Address() As IAddress
            Get
                Return Me.m_address
            End Get
            Set(ByVal value As IAddress)
                Me.m_address = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Reuses CouponRedemptionResult for the gift card outcome, so both redemption flows fill the
    ''' same result shape. It also carries its own Address, separate from the one on the request.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class GiftCardRedemptionResponse
        Inherits DraviVio.CommonEntities.Library.ProviderResults
        Implements DraviVio.CommonEntities.Library.IProviderResults

#Region "Properties"

        Private m_result As ResultCoupon

        Private m_giftCardRedemptionResult As CouponRedemptionResult

        Private m_address As IAddress

#End Region

        Public Property Result() As ResultCoupon
            Get
                Return Me.m_result
            End Get
            Set(ByVal value As ResultCoupon)
                Me.m_result = value
            End Set
        End Property

        Public Property GiftCardRedemptionResult() As CouponRedemptionResult
            Get
                Return Me.m_giftCardRedemptionResult
            End Get
            Set(ByVal value As CouponRedemptionResult)
                Me.m_giftCardRedemptionResult = value
            End Set
        End Property

        Public Property Address() As IAddress
            Get
                Return Me.m_address
            End Get
            Set(ByVal value As IAddress)
                Me.m_address = value
            End Set
        End Property

    End Class

#End Region

#Region "Common"

    ''' <summary>
    ''' The outcome block shared by every response type here. A new instance reads as ReturnCode
    ''' m_Success and Type m_Informational, because both enums have those members at 0. DateTime is
    ''' Date.MinValue and the reference members are Nothing. Code that builds an error result must
    ''' therefore set ReturnCode and Type explicitly.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class ResultCoupon

#Region "Properties"

        ''' <summary>
        ''' Because m_Success is 0, testing ReturnCode = m_Success alone cannot tell a real success
        ''' from a ResultCoupon that nobody filled.
        ''' </summary>
        Private m_returnCodeField As ResultReturnCodeCoupon

        Private m_referenceCodeField As String

        Private m_typeField As ResultTypeCoupon

        Private m_descriptionField As String

        Private m_dateTimeField As Date

        Private m_sourceField As String

        Private m_serverField As String

        ''' <summary>
        ''' ExceptionInfo and StatusMessages stay Nothing until set. An error ReturnCode can come
        ''' with no ExceptionInfo, so readers should not assume that one implies the other.
        ''' </summary>
        Private m_exceptionInfoField As ResultExceptionInfoCoupon

        ''' <summary>
        ''' An array of code-and-message pairs. Its getter and setter pass the array reference
        ''' through without copying.
        ''' </summary>
        Private m_statusMessagesField() As CsgStatusMessageCoupon

#End Region

        Public Property ReturnCode() As ResultReturnCodeCoupon
            Get
                Return Me.m_returnCodeField
            End Get
            Set(ByVal value As ResultReturnCodeCoupon)
                Me.m_returnCodeField = value
            End Set
        End Property

        Public Property ReferenceCode() As String
            Get
                Return Me.m_referenceCodeField
            End Get
            Set(ByVal value As String)
                Me.m_referenceCodeField = value
            End Set
        End Property

        Public Property Type() As ResultTypeCoupon
            Get
                Return Me.m_typeField
            End Get
            Set(ByVal value As ResultTypeCoupon)
                Me.m_typeField = value
            End Set
        End Property

        Public Property Description() As String
            Get
                Return Me.m_descriptionField
            End Get
            Set(ByVal value As String)
                Me.m_descriptionField = value
            End Set
        End Property

        Public Property DateTime() As Date
            Get
                Return Me.m_dateTimeField
            End Get
            Set(ByVal value As Date)
                Me.m_dateTimeField = value
            End Set
        End Property

        Public Property Source() As String
            Get
                Return Me.m_sourceField
            End Get
            Set(ByVal value As String)
                Me.m_sourceField = value
            End Set
        End Property

        Public Property Server() As String
            Get
                Return Me.m_serverField
            End Get
            Set(ByVal value As String)
                Me.m_serverField = value
            End Set
        End Property

        Public Property ExceptionInfo() As ResultExceptionInfoCoupon
            Get
                Return Me.m_exceptionInfoField
            End Get
            Set(ByVal value As ResultExceptionInfoCoupon)
                Me.m_exceptionInfoField = value
            End Set
        End Property

        Public Property StatusMessages() As CsgStatusMessageCoupon()
            Get
                Return Me.m_statusMessagesField
            End Get
            Set(ByVal value As CsgStatusMessageCoupon())
                Me.m_statusMessagesField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' All four members are Strings, including Code. Exception details therefore travel as text,
    ''' and this object serializes without holding an Exception instance.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class ResultExceptionInfoCoupon

#Region "Properties"

        Private m_typeField As String

        Private m_messageField As String

        Private m_stackTraceField As String

        Private m_codeField As String

#End Region

        Public Property Type() As String
            Get
                Return Me.m_typeField
            End Get
            Set(ByVal value As String)
                Me.m_typeField = value
            End Set
        End Property

        Public Property Message() As String
            Get
                Return Me.m_messageField
            End Get
            Set(ByVal value As String)
                Me.m_messageField = value
            End Set
        End Property

        Public Property StackTrace() As String
            Get
                Return Me.m_stackTraceField
            End Get
            Set(ByVal value As String)
                Me.m_stackTraceField = value
            End Set
        End Property

        Public Property Code() As String
            Get
                Return Me.m_codeField
            End Get
            Set(ByVal value As String)
                Me.m_codeField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' A code and message pair, both Strings. ResultCoupon holds these in its StatusMessages array,
    ''' which is Nothing until assigned.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class CsgStatusMessageCoupon

        Private m_codeField As String

        Private m_messageField As String

        Public Property Code() As String
            Get
                Return Me.m_codeField
            End Get
            Set(ByVal value As String)
                Me.m_codeField = value
            End Set
        End Property

        Public Property Message() As String
            Get
                Return Me.m_messageField
            End Get
            Set(ByVal value As String)
                Me.m_messageField = value
            End Set
        End Property

    End Class

#End Region

#End Region

End Class
