' User roles as powers of two, 1, 2 and 4, so they can be Or-combined.
Namespace Enumerations
Public Enum GWYUserType
    Visitor = 1
    ContentAdministrator = 2
    ContentAuthor = 4
End Enum
End Namespace
