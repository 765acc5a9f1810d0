
''' <summary>
''' Carries the outcome of redeeming a coupon for an account. It holds the coupon and its
''' description, a single-character redemption status, an adjustment amount, the redemption date, a
''' confirmation number and message, a validation error message, the redeemed events and an address.
''' The object is built empty and filled through its properties, none of which check or relate their
''' values; a validation error message and a confirmation number can both be set at once. Unset
''' strings, the list and the address read as Nothing, the amount as zero, the status as ChrW(0) and
''' the date as the default Date value.
''' </summary>
<Serializable()> _
Public Class BLRedeemCoupon
    Implements IRedeemCoupon

    Private m_accountNumber As String
    Private m_couponId As String
    ''' <summary>
    ''' Unlike BLCouponStatus, this status stays a Char through the interface too, so an unset value
    ''' comes back as ChrW(0) rather than an empty string.
    ''' </summary>
    Private m_redemptionStatus As Char
    Private m_couponDescription As String
    ''' <summary>
    ''' Decimal keeps exact decimal fractions; the sign is not constrained.
    ''' </summary>
    Private m_adjustmentAmount As Decimal
    Private m_redemptionDate As Date
    Private m_confirmationNumber As String
    Private m_confirmationMessage As String
    Private m_validationErrorMessage As String
    ''' <summary>
    ''' Held by reference; assigning replaces the whole list rather than merging.
    ''' </summary>
    Private m_redeemedEvents As List(Of ICouponRedeemedEvents)
    ''' <summary>
    ''' Any IAddress implementation can be stored, and it is returned as the same object.
    ''' </summary>
    Private m_address As IAddress
    Public Sub New()

    End Sub


    Public Property AccountNumber() As String Implements IRedeemCoupon.AccountNumber
        Get
            Return m_accountNumber
        End Get
        Set(ByVal value As String)
            m_accountNumber = value
        End Set
    End Property

    Public Property CouponId() As String Implements IRedeemCoupon.CouponId
        Get
            Return m_couponId
        End Get
        Set(ByVal value As String)
            m_couponId = value
        End Set
    End Property

    Public Property RedemptionStatus() As Char Implements IRedeemCoupon.RedemptionStatus
        Get
            Return m_redemptionStatus
        End Get
        Set(ByVal value As Char)
            m_redemptionStatus = value
        End Set
    End Property

    Public Property CouponDescription() As String Implements IRedeemCoupon.CouponDescription
        Get
            Return m_couponDescription
        End Get
        Set(ByVal value As String)
            m_couponDescription = value
        End Set
    End Property

    Public Property AdjustmentAmount() As Decimal Implements IRedeemCoupon.AdjustmentAmount
        Get
            Return m_adjustmentAmount
        End Get
        Set(ByVal value As Decimal)
            m_adjustmentAmount = value
        End Set
    End Property

    Public Property RedemptionDate() As Date Implements IRedeemCoupon.RedemptionDate
        Get
            Return m_redemptionDate
        End Get
        Set(ByVal value As Date)
            m_redemptionDate = value
        End Set
    End Property

    Public Property ConfirmationNumber() As String Implements IRedeemCoupon.ConfirmationNumber
        Get
            Return m_confirmationNumber
        End Get
        Set(ByVal value As String)
            m_confirmationNumber = value
        End Set
    End Property

    Public Property ConfirmationMessage() As String Implements IRedeemCoupon.ConfirmationMessage
        Get
            Return m_confirmationMessage
        End Get
        Set(ByVal value As String)
            m_confirmationMessage = value
        End Set
    End Property

    Public Property ValidationErrorMessage() As String Implements IRedeemCoupon.ValidationErrorMessage
        Get
            Return m_validationErrorMessage
        End Get
        Set(ByVal value As String)
            m_validationErrorMessage = value
        End Set
    End Property

    Public Property RedeemedEvents() As System.Collections.Generic.List(Of ICouponRedeemedEvents) Implements IRedeemCoupon.RedeemedEvents
        Get
            Return m_redeemedEvents
        End Get
        Set(ByVal value As System.Collections.Generic.List(Of ICouponRedeemedEvents))
            m_redeemedEvents = value
        End Set
    End Property

    Public Property Address() As IAddress Implements IRedeemCoupon.Address
        Get
            Return m_address
        End Get
        Set(ByVal value As IAddress)
            m_address = value
        End Set
    End Property
End Class
