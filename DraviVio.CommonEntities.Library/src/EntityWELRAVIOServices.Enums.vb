' Declares the enumerations nested in EntityWELRAVIOServices that the entity classes use for
' service kinds, units, price frequencies, categories, cancellation reasons and authentication
' field codes. Every member has an explicit Integer value counting up from 0. An unset field of
' one of these types therefore holds the first member, and the ToString dumps in the other files
' print members by name, such as m_Monthly.
Partial Public Class EntityWELRAVIOServices

    ''' <summary>
    ''' Values 0 to 6 carry the same names as in CableServiceEnum, but 7 is m_DSL here and
    ''' m_CableWirelessVoice there, so converting between the two enums by number changes meaning
    ''' from 7 upward.
    ''' </summary>
    Public Enum AllServiceEnum As Integer
        m_CableHighSpeedData = 0
        m_CableBasicVideo = 1
        m_CableDigitalVideo = 2
        m_CableHDVideo = 3
        m_CableDVR = 4
        m_CableVoice = 5
        m_CableHomeNetwork = 6
        m_DSL = 7
        m_SatelliteVideo = 8
        m_DialUpInternet = 9
    End Enum

    Public Enum CableServiceEnum As Integer
        m_CableHighSpeedData = 0
        m_CableBasicVideo = 1
        m_CableDigitalVideo = 2
        m_CableHDVideo = 3
        m_CableDVR = 4
        m_CableVoice = 5
        m_CableHomeNetwork = 6
        m_CableWirelessVoice = 7
    End Enum

    Public Enum CancellationReasonEnumumeration As Integer
        m_ChangedMind = 0
        m_EntryError = 1
        m_ReturnedEquipment = 2
        m_SalesError = 3
        m_InstallWindows = 4
    End Enum

    ''' <summary>
    ''' Read by ContractType.LengthRate, whose ToString prints the member name, for example "Length:
    ''' m_Months".
    ''' </summary>
    Public Enum ContractLengthRateEnum As Integer
        m_Days = 0
        m_Weeks = 1
        m_Months = 2
        m_Years = 3
    End Enum

    Public Enum CreditCardEnum As Integer
        m_Visa = 0
        m_MC = 1
        m_Amex = 2
        m_Discover = 3
        m_Diners = 4
    End Enum

    Public Enum CustomizationCategoryEnum As Integer
        m_Premium = 0
        m_Installation = 1
        m_Software = 2
        m_HDUpgrade = 3
        m_DataEquipment = 4
        m_DataFeature = 5
        m_VoiceEquipment = 6
        m_VoiceFeature = 7
        m_VideoEquipment = 8
        m_VideoFeature = 9
        m_Other = 10
        m_Deposit = 11
    End Enum

    Public Enum DataRateEnum As Integer
        m_Kbps = 0
        m_Mbps = 1
    End Enum

    Public Enum DiskSpaceEnum As Integer
        m_MB = 0
        m_GB = 1
    End Enum

    ''' <summary>
    ''' Shared by HardwareType.Value and CustomerHardwareType.Category; an unset category holds
    ''' m_CableCARD.
    ''' </summary>
    Public Enum HardwareCategoryEnum As Integer
        m_CableCARD = 0
        m_SetTopBox = 1
        m_HDSetTopBox = 2
        m_DVRSetTopBox = 3
        m_CableModem = 4
        m_VoiceModem = 5
        m_HDDVRSetTopBox = 6
        m_MobilePhone = 7
    End Enum

    ''' <summary>
    ''' Element type of OfferOrderTypeWELRAVIOScheduleInstall.ItemsElementName. Unlike the other
    ''' enums here, its members have no m_ prefix.
    ''' </summary>
    Public Enum ItemsChoiceType As Integer
        InstallRequest = 0
        InstallWindowID = 1
    End Enum

    Public Enum OfferTypeEnum As Integer
        m_Data = 0
        m_Video = 1
        m_Voice = 2
        m_WirelessVoice = 3
    End Enum

    Public Enum PriceFrequencyEnum As Integer
        m_Once = 0
        m_Monthly = 1
    End Enum

    Public Enum PrivacyNoticeEnum As Integer
        m_OptIn = 0
        m_OptOut = 1
    End Enum

    ''' <summary>
    ''' Listed in AuthFieldDefinitionType.StandardAuth, which prints each entry by its member name.
    ''' </summary>
    Public Enum StandardAuthFieldEnum As Integer
        m_FirstName = 0
        m_LastName = 1
        m_ServiceAddress = 2
        m_ServiceAddressPhone = 3
        m_CreditCard = 4
        m_DateOfBirth = 5
        m_DriversLicense = 6
        m_DriversLicenseState = 7
        m_SSN = 8
        m_SSN4 = 9
    End Enum

    ''' <summary>
    ''' Used by VideoExtensionType and VideoOfferType; a category that was never set reads m_Basic.
    ''' </summary>
    Public Enum VideoCategoryEnum As Integer
        m_Basic = 0
        m_Digital = 1
        m_HDDigital = 2
        m_HDUpgrade = 3
        m_DVRDigital = 4
        m_HDDVRDigital = 5
        m_DVRUpgrade = 6
        m_HDDVRUpgrade = 7
    End Enum

End Class
