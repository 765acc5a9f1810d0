''' <summary>
''' Writable rule ID and description, both strings.
''' </summary>
Public Interface ICouponBusinessRule
    Property RuleID() As String
    Property RuleDescription() As String
End Interface
