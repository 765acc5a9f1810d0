
''' <summary>
''' Records one coupon redemption attempt as a channel string and an invalid-attempt message. Both
''' are set through properties after the empty constructor and read as Nothing until assigned.
''' </summary>
<Serializable()> _
Public Class BLRedemptionAttempt
    Implements ICouponRedemptionAttempt

    Private m_channel As String
    Private m_invalidMessage As String

    Public Sub New()

    End Sub


    Public Property Channel() As String Implements ICouponRedemptionAttempt.Channel
        Get
            Return m_channel
        End Get
        Set(ByVal value As String)
            m_channel = value
        End Set
    End Property

    Public Property InvalidMessage() As String Implements ICouponRedemptionAttempt.InvalidMessage
        Get
            Return m_invalidMessage
        End Get
        Set(ByVal value As String)
            m_invalidMessage = value
        End Set
    End Property
End Class
