Namespace Enumerations
''' <summary>
''' Mirrors GWYBillingVendorType; 0 is unnamed, so an unset field matches neither vendor.
''' </summary>
Public Enum BillingVendorType
    ICOM = 1
    CSG = 2
End Enum
End Namespace
