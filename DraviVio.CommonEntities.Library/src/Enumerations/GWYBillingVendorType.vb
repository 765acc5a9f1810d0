' Billing vendor codes 1 to 4; CBSS and Kenan are 3 and 4 here but 4 and 8 in BillingVendorType.
Namespace Enumerations
Public Enum GWYBillingVendorType
    ICOM = 1
    CSG = 2
    CBSS = 3
    Kenan = 4
End Enum
End Namespace
