' Translates objects between two parallel type families: the WSG2B service types and the
' EntityWELRAVIOServices entity types, plus the FeatureCategory and PriceFrequency enums from the
' imported library. Nineteen methods work inbound, from service to entity, and four work outbound:
' Convert_ToWSHWCategory, ConvertUnparsedUSAddress, ConvertCreditCard and ConvertCreditCardname.
' Each object converter builds a new target and copies fields across, and each enum converter maps
' case by case with a fixed fallback for unlisted values. Compound converters call the smaller
' ones: ConvertSelectionType calls ConvertPriceType for each choice, ConvertHWType calls
' ConvertHWCategory, ConvertRequires calls ConvertOfferType, and ConvertCreditCard calls
' ConvertCreditCardname. The methods shown keep no state of their own, so calls are independent
' and may come in any order.
Imports DraviVio.CommonEntities.Library.Enumerations
Imports DraviVio.CommonEntities.Library.EntityWELRAVIOServices
Imports DraviVio.CommonEntities.Library
Imports Microsoft.Practices.EnterpriseLibrary.Data



Partial Public Class ProviderManager
    Inherits DraviVio.CommonEntities.Library.IRalmeTec

#Region " Convert "
    ''' <summary>
    ''' A Nothing input still returns a new InputTextType, never Nothing. The new object keeps
    ''' whatever Label, MaxLen and Required it starts with, so callers need no null check on the
    ''' result.
    ''' </summary>
    Private Function ConvertInputText(ByVal pobj As WSG2B.InputTextType) As EntityWELRAVIOServices.InputTextType
        Dim lobjReturnValue As New EntityWELRAVIOServices.InputTextType
        If pobj IsNot Nothing Then
            lobjReturnValue.Label = pobj.Label
            lobjReturnValue.MaxLen = pobj.MaxLen
            lobjReturnValue.Required = pobj.Required
        End If
        Return lobjReturnValue
    End Function

    ''' <summary>
    ''' Copies Min, Max and every choice. When the input is Nothing, or its Choice array is Nothing
    ''' or empty, Choice on the result is never assigned and keeps whatever a new SelectionType
    ''' holds. The result itself is never Nothing.
    ''' </summary>
    Private Function ConvertSelectionType(ByVal pobj As WSG2B.SelectionType) As EntityWELRAVIOServices.SelectionType
        Dim lobjReturnValue As New EntityWELRAVIOServices.SelectionType
        If pobj IsNot Nothing Then
            lobjReturnValue.Min = pobj.Min
            lobjReturnValue.Max = pobj.Max
            If pobj.Choice IsNot Nothing AndAlso pobj.Choice.Length > 0 Then
                ' The upper bound is Length - 1, so the copy has the same element count as the
                ' source. For example, 3 source choices give indices 0 to 2.
                ReDim lobjReturnValue.Choice(pobj.Choice.Length - 1)
                For i As Integer = 0 To pobj.Choice.Length - 1
                    ' Each slot gets a new ChoiceType before its fields are set, so the fields are
                    ' written into a fresh object for every index.
                    lobjReturnValue.Choice(i) = New EntityWELRAVIOServices.ChoiceType
                    lobjReturnValue.Choice(i).ChoiceID = pobj.Choice(i).ChoiceID
                    lobjReturnValue.Choice(i).Description = pobj.Choice(i).Description
                    lobjReturnValue.Choice(i).Name = pobj.Choice(i).Name
                    If lobjReturnValue.Choice(i).ChoiceID = "5257" Then
                        Debug.Write("Got it")
                    End If
                    ' The price goes through the ConvertPriceType overload that matches the
                    ' choice's Price type. Either overload turns a Nothing price into a Monthly
                    ' price with an empty description and a zero value.
                    lobjReturnValue.Choice(i).Price = ConvertPriceType(pobj.Choice(i).Price)
                Next
            End If
        End If

        Return lobjReturnValue
    End Function
    ''' <summary>
    ''' pobjIncItem must not be Nothing, because Item, Name and Category are read without a guard.
    ''' The Item array is turned into display strings, Name passes through DefaultString, and
    ''' Category is mapped. All three go into the IncludedItemsType constructor. When Item is
    ''' Nothing, the constructor receives Nothing for the string array, not an empty array.
    ''' </summary>
    Private Function ConvertIncludedItem(ByVal pobjIncItem As WSG2B.IncludedItemsType) As EntityWELRAVIOServices.IncludedItemsType
        Dim lobjReturnValue As EntityWELRAVIOServices.IncludedItemsType = Nothing
        Dim lstrItem() As String = Nothing
        Dim lstrName As String = String.Empty
        Dim lenmcat As EntityWELRAVIOServices.CustomizationCategoryEnum = EntityWELRAVIOServices.CustomizationCategoryEnum.m_Other
        If pobjIncItem.Item IsNot Nothing Then
            ReDim lstrItem(pobjIncItem.Item.Length - 1)
            For i As Integer = 0 To pobjIncItem.Item.Length - 1
                ' Each element must be non-Nothing, since its ItemID and Value are read. For
                ' example, ItemID 7 and Value 2 give the string "ID: 7 Value: 2".
                lstrItem(i) = "ID: " & pobjIncItem.Item(i).ItemID.ToString & " Value: " & pobjIncItem.Item(i).Value.ToString
            Next
        End If
        lstrName = DefaultString(pobjIncItem.Name)
        ' Same mapping as ConvertCustomizationCategory, written inline. Because lenmcat starts as
        ' m_Other, a category not listed here stays m_Other, which matches that method's Case
        ' Else.
        Select Case pobjIncItem.Category
            Case WSG2B.CustomizationCategoryEnum.Software
                lenmcat = EntityWELRAVIOServices.CustomizationCategoryEnum.m_Software
            Case WSG2B.CustomizationCategoryEnum.HDUpgrade
                lenmcat = EntityWELRAVIOServices.CustomizationCategoryEnum.m_HDUpgrade
            Case WSG2B.CustomizationCategoryEnum.DataEquipment
                lenmcat = EntityWELRAVIOServices.CustomizationCategoryEnum.m_DataEquipment
            Case WSG2B.CustomizationCategoryEnum.DataFeature
                lenmcat = EntityWELRAVIOServices.CustomizationCategoryEnum.m_DataFeature
            Case WSG2B.CustomizationCategoryEnum.VoiceEquipment
                lenmcat = EntityWELRAVIOServices.CustomizationCategoryEnum.m_VoiceEquipment
            Case WSG2B.CustomizationCategoryEnum.Other
                lenmcat = EntityWELRAVIOServices.CustomizationCategoryEnum.m_Other
            Case WSG2B.CustomizationCategoryEnum.Premium
                lenmcat = EntityWELRAVIOServices.CustomizationCategoryEnum.m_Premium
            Case WSG2B.CustomizationCategoryEnum.VoiceFeature
                lenmcat = EntityWELRAVIOServices.CustomizationCategoryEnum.m_VoiceFeature
            Case WSG2B.CustomizationCategoryEnum.VideoEquipment
                lenmcat = EntityWELRAVIOServices.CustomizationCategoryEnum.m_VideoEquipment
            Case WSG2B.CustomizationCategoryEnum.VideoFeature
                lenmcat = EntityWELRAVIOServices.CustomizationCategoryEnum.m_VideoFeature
            Case WSG2B.CustomizationCategoryEnum.Deposit
                lenmcat = EntityWELRAVIOServices.CustomizationCategoryEnum.m_Deposit
            Case WSG2B.CustomizationCategoryEnum.Installation
                lenmcat = EntityWELRAVIOServices.CustomizationCategoryEnum.m_Installation
        End Select


        ' The result is built only through the constructor, so it always carries the three values
        ' computed above.
        lobjReturnValue = New EntityWELRAVIOServices.IncludedItemsType(lstrItem, lstrName, lenmcat)

        Return lobjReturnValue
    End Function

    ''' <summary>
    ''' pobjHWType must not be Nothing. Make and Model become String.Empty when absent, so the
    ''' HardwareType constructor never receives Nothing for them. Value is converted as a hardware
    ''' category.
    ''' </summary>
    Private Function ConvertHWType(ByVal pobjHWType As WSG2B.HardwareType) As EntityWELRAVIOServices.HardwareType
        Dim lstrMake As String = String.Empty
        Dim lstrModel As String = String.Empty
        Dim lobjReturnValue As EntityWELRAVIOServices.HardwareType = Nothing
        If Not pobjHWType.Make Is Nothing Then
            lstrMake = pobjHWType.Make
        End If
        If Not pobjHWType.Model Is Nothing Then
            lstrModel = pobjHWType.Model
        End If

        ' ConvertHWCategory maps any unlisted value to m_SetTopBox.
        Dim lenmCat As EntityWELRAVIOServices.HardwareCategoryEnum = ConvertHWCategory(pobjHWType.Value)

        lobjReturnValue = New EntityWELRAVIOServices.HardwareType(lstrMake, lstrModel, lenmCat)

        Return lobjReturnValue
    End Function

    ''' <summary>
    ''' Outbound counterpart of ConvertHWCategory. The eight listed values map one to one, so
    ''' converting one of them each way returns the starting value. Anything else falls back to
    ''' SetTopBox, the same default the inbound direction uses.
    ''' </summary>
    Private Function Convert_ToWSHWCategory(ByVal pobjHWType As EntityWELRAVIOServices.HardwareCategoryEnum) As WSG2B.HardwareCategoryEnum
        Dim lobjReturnValue As WSG2B.HardwareCategoryEnum = WSG2B.HardwareCategoryEnum.SetTopBox

        Select Case pobjHWType
            Case EntityWELRAVIOServices.HardwareCategoryEnum.m_CableCARD
                lobjReturnValue = WSG2B.HardwareCategoryEnum.CableCARD
            Case EntityWELRAVIOServices.HardwareCategoryEnum.m_CableModem
                lobjReturnValue = WSG2B.HardwareCategoryEnum.CableModem
            Case EntityWELRAVIOServices.HardwareCategoryEnum.m_DVRSetTopBox
                lobjReturnValue = WSG2B.HardwareCategoryEnum.DVRSetTopBox
            Case EntityWELRAVIOServices.HardwareCategoryEnum.m_HDDVRSetTopBox
                lobjReturnValue = WSG2B.HardwareCategoryEnum.HDDVRSetTopBox
            Case EntityWELRAVIOServices.HardwareCategoryEnum.m_HDSetTopBox
                lobjReturnValue = WSG2B.HardwareCategoryEnum.HDSetTopBox
            Case EntityWELRAVIOServices.HardwareCategoryEnum.m_MobilePhone
                lobjReturnValue = WSG2B.HardwareCategoryEnum.MobilePhone
            Case EntityWELRAVIOServices.HardwareCategoryEnum.m_SetTopBox
                lobjReturnValue = WSG2B.HardwareCategoryEnum.SetTopBox
            Case EntityWELRAVIOServices.HardwareCategoryEnum.m_VoiceModem
                lobjReturnValue = WSG2B.HardwareCategoryEnum.VoiceModem
        End Select

        Return lobjReturnValue
    End Function
    ''' <summary>
    ''' Inbound mapping. The result starts as m_SetTopBox, so a value matching no Case, such as one
    ''' added to the service enum later, is reported as m_SetTopBox.
    ''' </summary>
    Private Function ConvertHWCategory(ByVal pobjHWType As WSG2B.HardwareCategoryEnum) As EntityWELRAVIOServices.HardwareCategoryEnum
        Dim lenmReturnvalue As EntityWELRAVIOServices.HardwareCategoryEnum = EntityWELRAVIOServices.HardwareCategoryEnum.m_SetTopBox
        Select Case pobjHWType
            Case WSG2B.HardwareCategoryEnum.CableCARD
                lenmReturnvalue = EntityWELRAVIOServices.HardwareCategoryEnum.m_CableCARD
            Case WSG2B.HardwareCategoryEnum.CableModem
                lenmReturnvalue = EntityWELRAVIOServices.HardwareCategoryEnum.m_CableModem
            Case WSG2B.HardwareCategoryEnum.DVRSetTopBox
                lenmReturnvalue = EntityWELRAVIOServices.HardwareCategoryEnum.m_DVRSetTopBox
            Case WSG2B.HardwareCategoryEnum.HDDVRSetTopBox
                lenmReturnvalue = EntityWELRAVIOServices.HardwareCategoryEnum.m_HDDVRSetTopBox
            Case WSG2B.HardwareCategoryEnum.HDSetTopBox
                lenmReturnvalue = EntityWELRAVIOServices.HardwareCategoryEnum.m_HDSetTopBox
            Case WSG2B.HardwareCategoryEnum.MobilePhone
                lenmReturnvalue = EntityWELRAVIOServices.HardwareCategoryEnum.m_MobilePhone
            Case WSG2B.HardwareCategoryEnum.SetTopBox
                lenmReturnvalue = EntityWELRAVIOServices.HardwareCategoryEnum.m_SetTopBox
            Case WSG2B.HardwareCategoryEnum.VoiceModem
                lenmReturnvalue = EntityWELRAVIOServices.HardwareCategoryEnum.m_VoiceModem
        End Select
        Return lenmReturnvalue
    End Function

    ''' <summary>
    ''' pobjElig must not be Nothing. Each optional value is copied together with its Specified
    ''' flag, the pairing XML serialization uses to mark whether a value was sent. The entity can
    ''' then tell a real zero BillingCycle or DepositAmount from an absent one. AccountNumber and
    ''' CreditClass pass through DefaultString.
    ''' </summary>
    Private Function ConvertEligibility(ByVal pobjElig As WSG2B.EligibilityType) As EntityWELRAVIOServices.EligibilityType
        Dim lobjReturnValue As New EntityWELRAVIOServices.EligibilityType
        lobjReturnValue.accountNumber = DefaultString(pobjElig.AccountNumber)
        lobjReturnValue.billingCycle = pobjElig.BillingCycle
        lobjReturnValue.billingCycleFieldSpecified = pobjElig.BillingCycleSpecified
        lobjReturnValue.creditClassField = DefaultString(pobjElig.CreditClass)
        lobjReturnValue.depositAmountField = pobjElig.DepositAmount
        lobjReturnValue.depositAmountFieldSpecified = pobjElig.DepositAmountSpecified
        Return lobjReturnValue
    End Function

    ''' <summary>
    ''' Maps into the library FeatureCategory rather than the entity enum. Case Else returns Other,
    ''' so an unlisted category never raises an error here.
    ''' </summary>
    Private Function ConvertFeatureCategory(ByVal pobjCustomCatEnum As WSG2B.CustomizationCategoryEnum) As FeatureCategory
        Try
            Select Case pobjCustomCatEnum
                Case WSG2B.CustomizationCategoryEnum.Software
                    Return FeatureCategory.Software
                Case WSG2B.CustomizationCategoryEnum.HDUpgrade
                    Return FeatureCategory.HDUpgrade
                Case WSG2B.CustomizationCategoryEnum.DataEquipment
                    Return FeatureCategory.DataEquipment
                Case WSG2B.CustomizationCategoryEnum.DataFeature
                    Return FeatureCategory.DataFeature
                Case WSG2B.CustomizationCategoryEnum.VoiceEquipment
                    Return FeatureCategory.VoiceEquipment
                Case WSG2B.CustomizationCategoryEnum.Other
                    Return FeatureCategory.Other
                Case WSG2B.CustomizationCategoryEnum.Premium
                    Return FeatureCategory.Premium
                Case WSG2B.CustomizationCategoryEnum.VoiceFeature
                    Return FeatureCategory.VoiceFeature
                Case WSG2B.CustomizationCategoryEnum.VideoEquipment
                    Return FeatureCategory.VideoEquipment
                Case WSG2B.CustomizationCategoryEnum.VideoFeature
                    Return FeatureCategory.VideoFeature
                Case WSG2B.CustomizationCategoryEnum.Deposit
                    Return FeatureCategory.Deposit
                Case WSG2B.CustomizationCategoryEnum.Installation
                    Return FeatureCategory.Installation
                Case Else
                    Return FeatureCategory.Other
            End Select
        Catch ex As Exception
            ' Any exception is replaced by a new Exception whose message is the method name, a
            ' space and the original message, for example "ConvertFeatureCategory " followed by
            ' the original text. Only the message text carries over into the new exception.
            Throw New Exception(System.Reflection.MethodInfo.GetCurrentMethod.Name & " " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Same mapping as the inline Select in ConvertIncludedItem, as a standalone function. Case
    ''' Else returns m_Other, and the Try/Catch rewraps failures with the method name prefixed, as
    ''' in ConvertFeatureCategory.
    ''' </summary>
    Private Function ConvertCustomizationCategory(ByVal pobjCustomizationCatEnum As WSG2B.CustomizationCategoryEnum) As EntityWELRAVIOServices.CustomizationCategoryEnum
        Try
            Select Case pobjCustomizationCatEnum
                Case WSG2B.CustomizationCategoryEnum.Software
                    Return EntityWELRAVIOServices.CustomizationCategoryEnum.m_Software
                Case WSG2B.CustomizationCategoryEnum.HDUpgrade
                    Return EntityWELRAVIOServices.CustomizationCategoryEnum.m_HDUpgrade
                Case WSG2B.CustomizationCategoryEnum.DataEquipment
                    Return EntityWELRAVIOServices.CustomizationCategoryEnum.m_DataEquipment
                Case WSG2B.CustomizationCategoryEnum.DataFeature
                    Return EntityWELRAVIOServices.CustomizationCategoryEnum.m_DataFeature
                Case WSG2B.CustomizationCategoryEnum.VoiceEquipment
                    Return EntityWELRAVIOServices.CustomizationCategoryEnum.m_VoiceEquipment
                Case WSG2B.CustomizationCategoryEnum.Other
                    Return EntityWELRAVIOServices.CustomizationCategoryEnum.m_Other
                Case WSG2B.CustomizationCategoryEnum.Premium
                    Return EntityWELRAVIOServices.CustomizationCategoryEnum.m_Premium
                Case WSG2B.CustomizationCategoryEnum.VoiceFeature
                    Return EntityWELRAVIOServices.CustomizationCategoryEnum.m_VoiceFeature
                Case WSG2B.CustomizationCategoryEnum.VideoEquipment
                    Return EntityWELRAVIOServices.CustomizationCategoryEnum.m_VideoEquipment
                Case WSG2B.CustomizationCategoryEnum.VideoFeature
                    Return EntityWELRAVIOServices.CustomizationCategoryEnum.m_VideoFeature
                Case WSG2B.CustomizationCategoryEnum.Deposit
                    Return EntityWELRAVIOServices.CustomizationCategoryEnum.m_Deposit
                Case WSG2B.CustomizationCategoryEnum.Installation
                    Return EntityWELRAVIOServices.CustomizationCategoryEnum.m_Installation
                Case Else
                    Return EntityWELRAVIOServices.CustomizationCategoryEnum.m_Other
            End Select
        Catch ex As Exception
            Throw New Exception(System.Reflection.MethodInfo.GetCurrentMethod.Name & " " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Eight values map one to one. Anything else becomes m_Basic. No exception handling wraps this
    ''' mapping.
    ''' </summary>
    Private Function ConvertVideoCategory(ByVal pobjVideoCat As WSG2B.VideoCategoryEnum) As EntityWELRAVIOServices.VideoCategoryEnum
        Select Case pobjVideoCat
            Case WSG2B.VideoCategoryEnum.Basic
                Return EntityWELRAVIOServices.VideoCategoryEnum.m_Basic
            Case WSG2B.VideoCategoryEnum.Digital
                Return EntityWELRAVIOServices.VideoCategoryEnum.m_Digital
            Case WSG2B.VideoCategoryEnum.HDDigital
                Return EntityWELRAVIOServices.VideoCategoryEnum.m_HDDigital
            Case WSG2B.VideoCategoryEnum.HDUpgrade
                Return EntityWELRAVIOServices.VideoCategoryEnum.m_HDUpgrade
            Case WSG2B.VideoCategoryEnum.DVRDigital
                Return EntityWELRAVIOServices.VideoCategoryEnum.m_DVRDigital
            Case WSG2B.VideoCategoryEnum.HDDVRDigital
                Return EntityWELRAVIOServices.VideoCategoryEnum.m_HDDVRDigital
            Case WSG2B.VideoCategoryEnum.DVRUpgrade
                Return EntityWELRAVIOServices.VideoCategoryEnum.m_DVRUpgrade
            Case WSG2B.VideoCategoryEnum.HDDVRUpgrade
                Return EntityWELRAVIOServices.VideoCategoryEnum.m_HDDVRUpgrade
            Case Else
                Return EntityWELRAVIOServices.VideoCategoryEnum.m_Basic
        End Select

    End Function

    ''' <summary>
    ''' Anything other than Once is treated as Monthly.
    ''' </summary>
    Private Function ConvertPriceFrequency(ByVal pobjPriceEnum As WSG2B.PriceFrequencyEnum) As PriceFrequency
        ' Failures are rethrown with the method name prefixed to the original message, the same
        ' way as in ConvertFeatureCategory.
        Try
            Select Case pobjPriceEnum
                Case WSG2B.PriceFrequencyEnum.Monthly
                    Return PriceFrequency.Monthly
                Case WSG2B.PriceFrequencyEnum.Once
                    Return PriceFrequency.OneTime
                Case Else
                    Return PriceFrequency.Monthly
            End Select
        Catch ex As Exception
            Throw New Exception(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Same rule as ConvertPriceFrequency, but into the entity enum: anything other than Once
    ''' becomes Monthly.
    ''' </summary>
    Private Function ConvertPriceFrequencyEnum(ByVal pobjPriceEnum As WSG2B.PriceFrequencyEnum) As EntityWELRAVIOServices.PriceFrequencyEnum
        ' This fallback is the opposite of the inline frequency rule in both ConvertPriceType
        ' overloads. There, only Monthly becomes m_Monthly and every other value becomes m_Once.
        ' Here, an unlisted value becomes m_Monthly. The two paths can therefore disagree on a
        ' value that is neither Monthly nor Once.
        Try
            Select Case pobjPriceEnum
                Case WSG2B.PriceFrequencyEnum.Monthly
                    Return EntityWELRAVIOServices.PriceFrequencyEnum.m_Monthly
                Case WSG2B.PriceFrequencyEnum.Once
                    Return EntityWELRAVIOServices.PriceFrequencyEnum.m_Once
                Case Else
                    Return EntityWELRAVIOServices.PriceFrequencyEnum.m_Monthly
            End Select
        Catch ex As Exception
            Throw New Exception(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' A service offer type not listed here is reported as Voice.
    ''' </summary>
    Private Function ConvertOfferType(ByVal pobjType As WSG2B.OfferTypeEnum) As EntityWELRAVIOServices.OfferTypeEnum
        ' ConvertRequires calls this for every element, so its Voice fallback applies to each
        ' entry of a requires list.
        Select Case pobjType
            Case WSG2B.OfferTypeEnum.Voice
                Return EntityWELRAVIOServices.OfferTypeEnum.m_Voice
            Case WSG2B.OfferTypeEnum.Video
                Return EntityWELRAVIOServices.OfferTypeEnum.m_Video
            Case WSG2B.OfferTypeEnum.Data
                Return EntityWELRAVIOServices.OfferTypeEnum.m_Data
            Case WSG2B.OfferTypeEnum.WirelessVoice
                Return EntityWELRAVIOServices.OfferTypeEnum.m_WirelessVoice
            Case Else
                Return EntityWELRAVIOServices.OfferTypeEnum.m_Voice
        End Select
    End Function

    ''' <summary>
    ''' Returns Nothing, not an empty array, when the input is Nothing or has no elements, so
    ''' callers must check for Nothing. Order is kept: {Data, Video} becomes {m_Data, m_Video}.
    ''' </summary>
    Private Function ConvertRequires(ByVal pobjRequires As WSG2B.OfferTypeEnum()) As EntityWELRAVIOServices.OfferTypeEnum()
        Dim retVal() As EntityWELRAVIOServices.OfferTypeEnum = Nothing

        If pobjRequires IsNot Nothing AndAlso pobjRequires.Length > 0 Then
            ReDim retVal(pobjRequires.Length - 1)
            For i As Integer = 0 To pobjRequires.Length - 1
                retVal(i) = ConvertOfferType(pobjRequires(i))
            Next
        End If
        Return retVal
    End Function

    Private Function ConvertPriceType(ByVal pobjWELRAVIOPrice As WSG2B.PriceType) As EntityWELRAVIOServices.PriceType
        ' The default is built first, so a Nothing input returns a Monthly price with an empty
        ' description and value 0 instead of Nothing.
        Dim retVal As New EntityWELRAVIOServices.PriceType(EntityWELRAVIOServices.PriceFrequencyEnum.m_Monthly, String.Empty, 0)
        If pobjWELRAVIOPrice IsNot Nothing Then
            ' Only Monthly maps to m_Monthly. Once, and any other value, becomes m_Once.
            If pobjWELRAVIOPrice.Frequency = WSG2B.PriceFrequencyEnum.Monthly Then
                retVal.Frequency = EntityWELRAVIOServices.PriceFrequencyEnum.m_Monthly
            Else
                retVal.Frequency = EntityWELRAVIOServices.PriceFrequencyEnum.m_Once
            End If
            retVal.Description = DefaultString(pobjWELRAVIOPrice.Description)
            ' Display is copied with its DisplaySpecified flag, so an absent Display can be told
            ' apart from a default one.
            retVal.DisplayField = pobjWELRAVIOPrice.Display
            retVal.DisplayFieldSpecified = pobjWELRAVIOPrice.DisplaySpecified
            retVal.Value = pobjWELRAVIOPrice.Value
        End If

        Return retVal
    End Function
    ''' <summary>
    ''' Overload for the customizable price. The logic is the same as the PriceType overload, but
    ''' the default value is the string "0", matching this type's constructor. The compiler picks
    ''' the overload from the argument's declared type.
    ''' </summary>
    Private Function ConvertPriceType(ByVal pobjWELRAVIOPrice As WSG2B.CustomizablePriceType) As EntityWELRAVIOServices.CustomizablePriceType
        Dim retVal As New EntityWELRAVIOServices.CustomizablePriceType(EntityWELRAVIOServices.PriceFrequencyEnum.m_Monthly, String.Empty, "0")
        If pobjWELRAVIOPrice IsNot Nothing Then
            If pobjWELRAVIOPrice.Frequency = WSG2B.PriceFrequencyEnum.Monthly Then
                retVal.Frequency = EntityWELRAVIOServices.PriceFrequencyEnum.m_Monthly
            Else
                retVal.Frequency = EntityWELRAVIOServices.PriceFrequencyEnum.m_Once
            End If
            retVal.Description = DefaultString(pobjWELRAVIOPrice.Description)
            retVal.DisplayField = pobjWELRAVIOPrice.Display
            retVal.DisplayFieldSpecified = pobjWELRAVIOPrice.DisplaySpecified
            retVal.Value = pobjWELRAVIOPrice.Value
        End If

        Return retVal
    End Function

    ''' <summary>
    ''' A Nothing input returns a new DataSpeedType with no fields set. Value is copied without
    ''' scaling, so 10 Mbps stays Value 10 with Unit m_Mbps; only the unit label is mapped. An
    ''' unlisted unit becomes m_Kbps.
    ''' </summary>
    Private Function ConvertDataSpeedType(ByVal pobjWELRAVIOSpeed As WSG2B.DataSpeedType) As EntityWELRAVIOServices.DataSpeedType
        Dim retVal As New EntityWELRAVIOServices.DataSpeedType
        If pobjWELRAVIOSpeed IsNot Nothing Then
            retVal.Value = pobjWELRAVIOSpeed.Value

            Select Case pobjWELRAVIOSpeed.Unit
                Case WSG2B.DataRateEnum.Kbps
                    retVal.Unit = EntityWELRAVIOServices.DataRateEnum.m_Kbps
                Case WSG2B.DataRateEnum.Mbps
                    retVal.Unit = EntityWELRAVIOServices.DataRateEnum.m_Mbps
                Case Else
                    retVal.Unit = EntityWELRAVIOServices.DataRateEnum.m_Kbps
            End Select
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' A service value not listed here is reported as CableHighSpeedData.
    ''' </summary>
    Private Function ConvertCableService(ByVal pobj As WSG2B.CableServiceEnum) As EntityWELRAVIOServices.CableServiceEnum
        ' Eight service values map one to one.
        Select Case pobj
            Case WSG2B.CableServiceEnum.CableHighSpeedData
                Return EntityWELRAVIOServices.CableServiceEnum.m_CableHighSpeedData
            Case WSG2B.CableServiceEnum.CableBasicVideo
                Return EntityWELRAVIOServices.CableServiceEnum.m_CableBasicVideo
            Case WSG2B.CableServiceEnum.CableDigitalVideo
                Return EntityWELRAVIOServices.CableServiceEnum.m_CableDigitalVideo
            Case WSG2B.CableServiceEnum.CableHDVideo
                Return EntityWELRAVIOServices.CableServiceEnum.m_CableHDVideo
            Case WSG2B.CableServiceEnum.CableDVR
                Return EntityWELRAVIOServices.CableServiceEnum.m_CableDVR
            Case WSG2B.CableServiceEnum.CableVoice
                Return EntityWELRAVIOServices.CableServiceEnum.m_CableVoice
            Case WSG2B.CableServiceEnum.CableHomeNetwork
                Return EntityWELRAVIOServices.CableServiceEnum.m_CableHomeNetwork
            Case WSG2B.CableServiceEnum.CableWirelessVoice
                Return EntityWELRAVIOServices.CableServiceEnum.m_CableWirelessVoice
            Case Else
                Return EntityWELRAVIOServices.CableServiceEnum.m_CableHighSpeedData
        End Select
    End Function

    ''' <summary>
    ''' pobjChannels must not be Nothing, because Number is read first. Each channel string passes
    ''' through DefaultString. A Nothing Channel array leaves the result's Channel as a new
    ''' ChannelsType holds it. An empty array gives ReDim an upper bound of -1, which yields a
    ''' zero-length array in Visual Basic.
    ''' </summary>
    Private Function ConvertChannels(ByVal pobjChannels As WSG2B.ChannelsType) As EntityWELRAVIOServices.ChannelsType
        Dim retVal As New EntityWELRAVIOServices.ChannelsType
        retVal.Number = DefaultString(pobjChannels.Number)
        If pobjChannels.Channel IsNot Nothing Then
            ReDim retVal.Channel(pobjChannels.Channel.Length - 1)
            For i As Integer = 0 To pobjChannels.Channel.Length - 1
                retVal.Channel(i) = DefaultString(pobjChannels.Channel(i))
            Next
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' A missing contract yields a default ContractType. Otherwise an unknown LengthRate becomes
    ''' Days.
    ''' </summary>
    Private Function ConvertContract(ByVal pobj As WSG2B.ContractType) As EntityWELRAVIOServices.ContractType
        ' Description is copied directly, without DefaultString, so a Nothing description stays
        ' Nothing. TermsAndConditions is always set to String.Empty and never taken from the
        ' source. EarlyTermFee and Value are copied unchanged.
        Dim retVal As New EntityWELRAVIOServices.ContractType
        If pobj IsNot Nothing Then
            retVal.Description = pobj.Description
            retVal.EarlyTermFee = pobj.EarlyTermFee
            Select Case pobj.LengthRate
                Case WSG2B.ContractLengthRateEnum.Days
                    retVal.LengthRate = EntityWELRAVIOServices.ContractLengthRateEnum.m_Days
                Case WSG2B.ContractLengthRateEnum.Months
                    retVal.LengthRate = EntityWELRAVIOServices.ContractLengthRateEnum.m_Months
                Case WSG2B.ContractLengthRateEnum.Weeks
                    retVal.LengthRate = EntityWELRAVIOServices.ContractLengthRateEnum.m_Weeks
                Case WSG2B.ContractLengthRateEnum.Years
                    retVal.LengthRate = EntityWELRAVIOServices.ContractLengthRateEnum.m_Years
                Case Else
                    retVal.LengthRate = EntityWELRAVIOServices.ContractLengthRateEnum.m_Days
            End Select
            retVal.TermsAndConditions = String.Empty
            retVal.Value = pobj.Value
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' Maps entity to service, the outbound direction. pobjWELRAVIO must not be Nothing. Each field
    ''' is assigned only when present, so an absent field keeps whatever the new service object
    ''' starts with.
    ''' </summary>
    Private Function ConvertUnparsedUSAddress(ByVal pobjWELRAVIO As EntityWELRAVIOServices.UnparsedUSAddressType) As WSG2B.UnparsedUSAddressType
        ' Field names correspond one to one here. ConvertCreditCard builds its own billing address
        ' instead of calling this method, and it maps Street1 to AddressLine and Street2 to Suite.
        Dim retVal As New WSG2B.UnparsedUSAddressType
        If Not pobjWELRAVIO.AddressLine Is Nothing Then
            retVal.AddressLine = pobjWELRAVIO.AddressLine
        End If
        If Not pobjWELRAVIO.City Is Nothing Then
            retVal.City = pobjWELRAVIO.City
        End If
        If Not pobjWELRAVIO.State Is Nothing Then
            retVal.State = pobjWELRAVIO.State
        End If
        If Not pobjWELRAVIO.Suite Is Nothing Then
            retVal.Suite = pobjWELRAVIO.Suite
        End If
        If Not pobjWELRAVIO.Zip Is Nothing Then
            retVal.Zip = pobjWELRAVIO.Zip
        End If
        If Not pobjWELRAVIO.Zip4 Is Nothing Then
            retVal.Zip4 = pobjWELRAVIO.Zip4
        End If

        Return retVal
    End Function

    ''' <summary>
    ''' pobjWELRAVIO must not be Nothing. BillingAddress on the result stays Nothing when the source
    ''' has none. Fields are copied only when present.
    ''' </summary>
    Private Function ConvertCreditCard(ByVal pobjWELRAVIO As EntityWELRAVIOServices.CreditCardType) As WSG2B.CreditCardType
        Dim retVal As New WSG2B.CreditCardType
        If Not pobjWELRAVIO.BillingAddress Is Nothing Then
            ' The nested service address is created only when the source has one. The source uses
            ' Street1 and Street2 where the service type uses AddressLine and Suite.
            retVal.BillingAddress = New WSG2B.UnparsedUSAddressType
            With pobjWELRAVIO.BillingAddress
                If Not .Street1 Is Nothing Then
                    retVal.BillingAddress.AddressLine = .Street1
                End If
                If Not .City Is Nothing Then
                    retVal.BillingAddress.City = .City
                End If
                If Not .State Is Nothing Then
                    retVal.BillingAddress.State = .State
                End If
                If Not .Street2 Is Nothing Then
                    retVal.BillingAddress.Suite = .Street2
                End If
                If Not .Zip Is Nothing Then
                    retVal.BillingAddress.Zip = .Zip
                End If
                If Not .Zip4 Is Nothing Then
                    retVal.BillingAddress.Zip4 = .Zip4
                End If
            End With
        End If
        If Not pobjWELRAVIO.BillingFullName Is Nothing Then
            retVal.BillingFullName = pobjWELRAVIO.BillingFullName
        End If
        If Not pobjWELRAVIO.BillingPhone Is Nothing Then
            retVal.BillingPhone = pobjWELRAVIO.BillingPhone
        End If
        If Not pobjWELRAVIO.Expiration Is Nothing Then
            retVal.Expiration = pobjWELRAVIO.Expiration
        End If
        ' Name is assigned unconditionally because it is an enum with no absent state.
        ' ConvertCreditCardname always returns a value, falling back to Visa.
        retVal.Name = ConvertCreditCardname(pobjWELRAVIO.Name)
        ' Number and SecurityCode, like the fields above, are copied only when present, so an
        ' absent one leaves the service field as a new CreditCardType holds it.
        If Not pobjWELRAVIO.Number Is Nothing Then
            retVal.Number = pobjWELRAVIO.Number
        End If
        If Not pobjWELRAVIO.SecurityCode Is Nothing Then
            retVal.SecurityCode = pobjWELRAVIO.SecurityCode
        End If

        Return retVal
    End Function

    ''' <summary>
    ''' Outbound card-name mapping. Both m_Visa and any unlisted value produce Visa, so a Visa
    ''' result on the service side cannot tell which one the source held.
    ''' </summary>
    Private Function ConvertCreditCardname(ByVal poName As EntityWELRAVIOServices.CreditCardEnum) As WSG2B.CreditCardEnum
        Select Case poName
            Case EntityWELRAVIOServices.CreditCardEnum.m_Amex
                Return WSG2B.CreditCardEnum.Amex
            Case EntityWELRAVIOServices.CreditCardEnum.m_Diners
                Return WSG2B.CreditCardEnum.Diners
            Case EntityWELRAVIOServices.CreditCardEnum.m_Discover
                Return WSG2B.CreditCardEnum.Discover
            Case EntityWELRAVIOServices.CreditCardEnum.m_MC
                Return WSG2B.CreditCardEnum.MC
            Case EntityWELRAVIOServices.CreditCardEnum.m_Visa
                Return WSG2B.CreditCardEnum.Visa
            Case Else
                Return WSG2B.CreditCardEnum.Visa
        End Select

    End Function
#End Region

End Class
