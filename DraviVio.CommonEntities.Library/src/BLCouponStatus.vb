
''' <summary>
''' Carries the status of one coupon for one account as a property bag. It holds the coupon's
''' identity, description, status and offer amount, coupon and activation date ranges, allowed
''' redemptions and ordered event counts, and redemption and CSR details. It also holds lists of
''' redeemed events, business rules and redemption attempts. Everything is set after construction,
''' and nothing is checked against anything else: a start date is not compared with its end date,
''' and one count is not compared with another. Unset strings and lists read as Nothing, numbers as
''' zero and dates as the default Date value; the status is the exception and reads as an empty
''' string.
''' </summary>
<Serializable()> _
Public Class BLCouponStatus
    Implements ICouponStatus

    ''' <summary>
    ''' Holds the value exposed as AccountId; only the names differ.
    ''' </summary>
    Private m_accountNumber As String
    Private m_couponId As String
    Private m_couponDescription As String
    ''' <summary>
    ''' Kept as a single Char although the property is a String; CouponStatus shows how values are
    ''' shortened and how the unset case is reported.
    ''' </summary>
    Private m_couponStatus As Char
    ''' <summary>
    ''' Decimal amount with no sign or range rule applied here.
    ''' </summary>
    Private m_couponOffer As Decimal
    Private m_couponStartDate As Date
    Private m_couponEndDate As Date
    ''' <summary>
    ''' A second date range, stored independently of the coupon start and end dates; no ordering
    ''' between the two ranges is checked.
    ''' </summary>
    Private m_activationStartDate As Date
    Private m_activationEndDate As Date
    ''' <summary>
    ''' Both counts start at zero and accept any Integer, including negative values, with no check
    ''' against each other.
    ''' </summary>
    Private m_allowedRedemptions As Integer
    Private m_numberOfOrderedEvents As Integer
    Private m_exclusionType As String
    Private m_redemptionDate As Date
    Private m_redemptionChannel As String
    Private m_confirmationNumber As String
    ''' <summary>
    ''' The CSR fields are free strings with no format enforced.
    ''' </summary>
    Private m_cSRID As String
    Private m_cSRLocation As String
    Private m_cSRRole As String
    Private m_cSRFirstName As String
    Private m_cSRLastName As String
    ''' <summary>
    ''' The three lists are stored as the assigned objects, so a caller that keeps a reference sees
    ''' later changes, and an unassigned list reads as Nothing.
    ''' </summary>
    Private m_couponStatusRedeemedEvents As List(Of ICouponRedeemedEvents)
    Private m_businessRule As List(Of ICouponBusinessRule)
    Private m_redemptionAttempts As List(Of ICouponRedemptionAttempt)

    Public Sub New()

    End Sub


    Public Property AccountId() As String Implements ICouponStatus.AccountId
        Get
            Return m_accountNumber
        End Get
        Set(ByVal value As String)
            m_accountNumber = value
        End Set
    End Property

    Public Property CouponId() As String Implements ICouponStatus.CouponId
        Get
            Return m_couponId
        End Get
        Set(ByVal value As String)
            m_couponId = value
        End Set
    End Property

    Public Property CouponDescription() As String Implements ICouponStatus.CouponDescription
        Get
            Return m_couponDescription
        End Get
        Set(ByVal value As String)
            m_couponDescription = value
        End Set
    End Property

    ''' <summary>
    ''' The setter keeps only the first character of the assigned string, and the getter returns
    ''' a one-character string, or an empty string when no status is set. For example, "ACTIVE" reads back as "A".
    ''' </summary>
    Public Property CouponStatus() As String Implements ICouponStatus.CouponStatus
        Get
            ' ChrW(0) is the default Char value, so this branch covers a status that was never
            ' set.
            If m_couponStatus = ChrW(0) Then Return String.Empty
            ' The Char widens to a one-character string on return.
            Return m_couponStatus
        End Get
        Set(ByVal value As String)
            ' Under the language's String-to-Char conversion, assigning Nothing or an empty string
            ' stores ChrW(0), so the getter then returns an empty string.
            m_couponStatus = value
        End Set
    End Property

    Public Property CouponOffer() As Decimal Implements ICouponStatus.CouponOffer
        Get
            Return m_couponOffer
        End Get
        Set(ByVal value As Decimal)
            m_couponOffer = value
        End Set
    End Property

    Public Property CouponStartDate() As Date Implements ICouponStatus.CouponStartDate
        Get
            Return m_couponStartDate
        End Get
        Set(ByVal value As Date)
            m_couponStartDate = value
        End Set
    End Property

    Public Property CouponEndDate() As Date Implements ICouponStatus.CouponEndDate
        Get
            Return m_couponEndDate
        End Get
        Set(ByVal value As Date)
            m_couponEndDate = value
        End Set
    End Property

    Public Property ActivationStartDate() As Date Implements ICouponStatus.ActivationStartDate
        Get
            Return m_activationStartDate
        End Get
        Set(ByVal value As Date)
            m_activationStartDate = value
        End Set
    End Property

    Public Property ActivationEndDate() As Date Implements ICouponStatus.ActivationEndDate
        Get
            Return m_activationEndDate
        End Get
        Set(ByVal value As Date)
            m_activationEndDate = value
        End Set
    End Property

    Public Property AllowedRedemptions() As Integer Implements ICouponStatus.AllowedRedemptions
        Get
            Return m_allowedRedemptions
        End Get
        Set(ByVal value As Integer)
            m_allowedRedemptions = value
        End Set
    End Property

    Public Property NumberOfOrderedEvents() As Integer Implements ICouponStatus.NumberOfOrderedEvents
        Get
            Return m_numberOfOrderedEvents
        End Get
        Set(ByVal value As Integer)
            m_numberOfOrderedEvents = value
        End Set
    End Property

    ''' <summary>
    ''' A free string; no set of allowed values is checked here.
    ''' </summary>
    Public Property ExclusionType() As String Implements ICouponStatus.ExclusionType
        Get
            Return m_exclusionType
        End Get
        Set(ByVal value As String)
            m_exclusionType = value
        End Set
    End Property

    ''' <summary>
    ''' Date is a value type, so an unset redemption date reads as the default Date value rather
    ''' than Nothing, and a null check cannot tell unset from set.
    ''' </summary>
    Public Property RedemptionDate() As Date Implements ICouponStatus.RedemptionDate
        Get
            Return m_redemptionDate
        End Get
        Set(ByVal value As Date)
            m_redemptionDate = value
        End Set
    End Property

    Public Property RedemptionChannel() As String Implements ICouponStatus.RedemptionChannel
        Get
            Return m_redemptionChannel
        End Get
        Set(ByVal value As String)
            m_redemptionChannel = value
        End Set
    End Property

    Public Property ConfirmationNumber() As String Implements ICouponStatus.ConfirmationNumber
        Get
            Return m_confirmationNumber
        End Get
        Set(ByVal value As String)
            m_confirmationNumber = value
        End Set
    End Property

    Public Property CSRID() As String Implements ICouponStatus.CSRID
        Get
            Return m_cSRID
        End Get
        Set(ByVal value As String)
            m_cSRID = value
        End Set
    End Property

    Public Property CSRLocation() As String Implements ICouponStatus.CSRLocation
        Get
            Return m_cSRLocation
        End Get
        Set(ByVal value As String)
            m_cSRLocation = value
        End Set
    End Property

    Public Property CSRRole() As String Implements ICouponStatus.CSRRole
        Get
            Return m_cSRRole
        End Get
        Set(ByVal value As String)
            m_cSRRole = value
        End Set
    End Property

    Public Property CSRFirstName() As String Implements ICouponStatus.CSRFirstName
        Get
            Return m_cSRFirstName
        End Get
        Set(ByVal value As String)
            m_cSRFirstName = value
        End Set
    End Property

    Public Property CSRLastName() As String Implements ICouponStatus.CSRLastName
        Get
            Return m_cSRLastName
        End Get
        Set(ByVal value As String)
            m_cSRLastName = value
        End Set
    End Property

    ''' <summary>
    ''' Holds ICouponRedeemedEvents items, such as BLRedeemedEvents, whose redeemed flag is a single
    ''' Char.
    ''' </summary>
    Public Property RedeemedEvents() As System.Collections.Generic.List(Of ICouponRedeemedEvents) Implements ICouponStatus.RedeemedEvents
        Get
            Return m_couponStatusRedeemedEvents
        End Get
        Set(ByVal value As System.Collections.Generic.List(Of ICouponRedeemedEvents))
            m_couponStatusRedeemedEvents = value
        End Set
    End Property

    Public Property BusinessRule() As System.Collections.Generic.List(Of ICouponBusinessRule) Implements ICouponStatus.BusinessRule
        Get
            Return m_businessRule
        End Get
        Set(ByVal value As System.Collections.Generic.List(Of ICouponBusinessRule))
            m_businessRule = value
        End Set
    End Property

    ''' <summary>
    ''' The setter replaces the whole list reference and does not merge it with an earlier list.
    ''' </summary>
    Public Property RedemptionAttempts() As System.Collections.Generic.List(Of ICouponRedemptionAttempt) Implements ICouponStatus.RedemptionAttempts
        Get
            Return m_redemptionAttempts
        End Get
        Set(ByVal value As System.Collections.Generic.List(Of ICouponRedemptionAttempt))
            m_redemptionAttempts = value
        End Set
    End Property
End Class
