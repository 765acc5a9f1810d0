''' <summary>
''' Writable billing system name and URL, alongside three further string properties.
''' </summary>
Public Interface IMSBillingSystemURL
    Property BillingSys() As String
    Property URL() As String
    Property D() As String
    Property K() As String
    Property S() As String
End Interface
