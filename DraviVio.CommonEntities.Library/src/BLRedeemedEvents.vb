''' <summary>
''' Records one event for coupon redemption: its code, its title and a single-character redeemed
''' flag. IsRedeemed is a Char, not a Boolean, so its meaning rests on the character stored. It
''' reads as ChrW(0) until set.
''' </summary>
<Serializable()> _
Public Class BLRedeemedEvents
    Implements ICouponRedeemedEvents

    Private m_eventCode As String
    Private m_eventTitle As String
    Private m_IsRedeemed As Char

    Public Sub New()

    End Sub


    Public Property EventCode() As String Implements ICouponRedeemedEvents.EventCode
        Get
            Return m_eventCode
        End Get
        Set(ByVal value As String)
            m_eventCode = value
        End Set
    End Property

    Public Property EventTitle() As String Implements ICouponRedeemedEvents.EventTitle
        Get
            Return m_eventTitle
        End Get
        Set(ByVal value As String)
            m_eventTitle = value
        End Set
    End Property

    Public Property IsRedeemed() As Char Implements ICouponRedeemedEvents.IsRedeemed
        Get
            Return m_IsRedeemed
        End Get
        Set(ByVal value As Char)
            m_IsRedeemed = value
        End Set
    End Property
End Class
