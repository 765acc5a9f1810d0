
''' <summary>
''' Collects a customer's coupon statuses as a list, together with a return code string. Both are
''' set after construction and are Nothing until assigned. The list is kept as the same object given
''' to the setter, so it is shared with the caller.
''' </summary>
<Serializable()> _
Public Class BLCustomerRedemptionHistory
    Implements ICustomerRedemptionHistory

    Private m_couponStatus As List(Of ICouponStatus)
    Private m_returnCode As String

    Public Sub New()

    End Sub


    Public Property CouponStatus() As System.Collections.Generic.List(Of ICouponStatus) Implements ICustomerRedemptionHistory.CouponStatus
        Get
            Return m_couponStatus
        End Get
        Set(ByVal value As System.Collections.Generic.List(Of ICouponStatus))
            m_couponStatus = value
        End Set
    End Property

    Public Property ReturnCode() As String Implements ICustomerRedemptionHistory.ReturnCode
        Get
            Return m_returnCode
        End Get
        Set(ByVal value As String)
            m_returnCode = value
        End Set
    End Property
End Class
