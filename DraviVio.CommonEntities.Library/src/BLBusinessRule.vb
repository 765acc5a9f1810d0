
''' <summary>
''' Holds a settable coupon business rule identifier and description. The parameterless constructor
''' leaves both Nothing until the properties are assigned.
''' </summary>
<Serializable()> _
Public Class BLBusinessRule
    Implements ICouponBusinessRule

    Private m_ruleID As String
    Private m_ruleDescription As String

    Public Sub New()

    End Sub


    Public Property RuleID() As String Implements ICouponBusinessRule.RuleID
        Get
            Return m_ruleID
        End Get
        Set(ByVal value As String)
            m_ruleID = value
        End Set
    End Property

    Public Property RuleDescription() As String Implements ICouponBusinessRule.RuleDescription
        Get
            Return m_ruleDescription
        End Get
        Set(ByVal value As String)
            m_ruleDescription = value
        End Set
    End Property
End Class
