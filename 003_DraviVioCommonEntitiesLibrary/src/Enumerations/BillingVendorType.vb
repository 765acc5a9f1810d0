Namespace Enumerations
''' <summary>
''' Mirrors GWYBillingVendorType; 0 is unnamed, so an unset field matches neither vendor.
''' </summary>
Public Enum BillingVendorType
    ICOM = 1
    CSG = 2
    Amdocs = 3
    CBSS = 4
    CCOM_ICOMS = 5
    CSC_CSG = 6
    EBS = 7
    Kenan = 8
    RISC = 9
    TWC_BW = 10
    sasi = 11
End Enum
End Namespace
