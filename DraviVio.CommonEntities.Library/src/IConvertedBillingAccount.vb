''' <summary>
''' Writable account ID, lines of business and pre-conversion parent account number, all strings.
''' </summary>
Public Interface IConvertedBillingAccount
    Property AccountID() As String
    Property LinesOfBusiness() As String
    Property PreconversionParentAccountNumber() As String
End Interface
