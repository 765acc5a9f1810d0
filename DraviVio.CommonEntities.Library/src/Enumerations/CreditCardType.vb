' Card kinds numbered one to nine; zero is unnamed, so a default matches none.
Namespace Enumerations
Public Enum CreditCardType
    Visa = 1
    Master = 2
    AmericanExpress = 3
    Discover = 4
    Debit = 5
    DC = 6
    MC = 7
    VS = 8
    DinersClub = 9
End Enum
End Namespace
