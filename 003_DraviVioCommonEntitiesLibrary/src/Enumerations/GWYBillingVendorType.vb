Namespace Enumerations
''' <summary>
''' Same two numbers as BillingVendorType; the types differ, so cast explicitly between them.
''' </summary>
Public Enum GWYBillingVendorType
    ICOM = 1
    CSG = 2
End Enum
End Namespace
