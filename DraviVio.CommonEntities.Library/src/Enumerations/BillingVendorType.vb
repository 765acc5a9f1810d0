Namespace Enumerations
''' <summary>
''' Mirrors GWYBillingVendorType; 0 is unnamed, so an unset field matches neither vendor.
''' The web site library names the two billing back ends also CCOM_ICOMS (ICOMS) and CSC_CSG,
''' EBS, RISC and sasi (CSG): these share their values.
''' </summary>
Public Enum BillingVendorType
    ICOM = 1
    CSG = 2
    Amdocs = 3
    CBSS = 4
    CCOM_ICOMS = 1
    CSC_CSG = 2
    EBS = 2
    Kenan = 8
    RISC = 2
    TWC_BW = 10
    sasi = 2
End Enum
End Namespace
