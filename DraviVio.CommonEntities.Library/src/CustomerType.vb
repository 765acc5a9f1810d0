''' <summary>
''' Existing (0) or new (1) customer; IAuthQuestion.CustomerType holds it.
''' </summary>
Public Enum CustomerType As Integer
    ExistingCustomer = 0
    NewCustomer = 1
End Enum
