' Result sources with Support at zero, so an unset value reads as Support.
Namespace Enumerations
Public Enum SearchResultType
    Support = 0
    Site = 1
    Document = 2
    Web = 3
End Enum
End Namespace
