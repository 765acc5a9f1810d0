
''' <summary>
''' Holds the two messages a coupon redemption can produce: one for confirmation and one for an
''' invalid redemption. They are independent settable strings, so either, both or neither may be
''' present, and each reads as Nothing until assigned.
''' </summary>
<Serializable()> _
Public Class BLRedemptionMessage
    Implements ICouponRedemptionMessage

    Private m_confirmationMessage As String
    Private m_invalidRedemptionMessage As String

    Public Sub New()

    End Sub


    Public Property ConfirmationMessage() As String Implements ICouponRedemptionMessage.ConfirmationMessage
        Get
            Return m_confirmationMessage
        End Get
        Set(ByVal value As String)
            m_confirmationMessage = value
        End Set
    End Property

    Public Property InvalidRedemptionMessage() As String Implements ICouponRedemptionMessage.InvalidRedemptionMessage
        Get
            Return m_invalidRedemptionMessage
        End Get
        Set(ByVal value As String)
            m_invalidRedemptionMessage = value
        End Set
    End Property
End Class
