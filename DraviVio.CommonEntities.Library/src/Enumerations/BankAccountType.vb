' Bank account kinds; zero is unnamed, so an unset value matches neither.
Namespace Enumerations
Public Enum BankAccountType
    Checking = 1
    Savings = 2
End Enum
End Namespace
