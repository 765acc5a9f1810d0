Imports DraviVio.CommonEntities.Library.Enumerations
Imports DraviVio.CommonEntities.Library.EntityWELRAVIOServices
Imports DraviVio.CommonEntities.Library
Imports Microsoft.Practices.EnterpriseLibrary.Data



Partial Public Class ProviderManager
    Implements DraviVio.CommonEntities.Library.IRalmeTec

#Region " Convert "
    ''' <summary>
    ''' Never returns Nothing: a missing input yields a new, empty InputTextType, so callers can
    ''' read its fields without a null check.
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
    ''' Min and Max are copied unchanged. When the source has no choices, or a zero-length Choice
    ''' array, Choice on the result stays unset rather than becoming an empty array.
    ''' </summary>
    Private Function ConvertSelectionType(ByVal pobj As WSG2B.SelectionType) As EntityWELRAVIOServices.SelectionType
        Dim lobjReturnValue As New EntityWELRAVIOServices.SelectionType
        If pobj IsNot Nothing Then
            lobjReturnValue.Min = pobj.Min
            lobjReturnValue.Max = pobj.Max
            If pobj.Choice IsNot Nothing AndAlso pobj.Choice.Length > 0 Then
                ' ReDim takes the upper bound, not the count, so three source choices give indices
                ' 0 to 2 and the arrays line up one to one.
                ReDim lobjReturnValue.Choice(pobj.Choice.Length - 1)
                For i As Integer = 0 To pobj.Choice.Length - 1
                    lobjReturnValue.Choice(i) = New EntityWELRAVIOServices.ChoiceType
                    lobjReturnValue.Choice(i).ChoiceID = pobj.Choice(i).ChoiceID
                    lobjReturnValue.Choice(i).Description = pobj.Choice(i).Description
                    lobjReturnValue.Choice(i).Name = pobj.Choice(i).Name
                    If lobjReturnValue.Choice(i).ChoiceID = "5257" Then
                        Debug.Write("Got it")
                    End If
                    ' A choice without a price still gets a PriceType: ConvertPriceType
                    ' substitutes Monthly, an empty description and a value of 0.
                    lobjReturnValue.Choice(i).Price = ConvertPriceType(pobj.Choice(i).Price)
                Next
            End If
        End If

        Return lobjReturnValue
    End Function
    ''' <summary>
    ''' pobjIncItem must not be Nothing, and every element of its Item array must be present with a
    ''' Value set, because each is read directly. Items are flattened into display strings, so
    ''' ItemID 12 with Value 3 becomes "ID: 12 Value: 3".
    ''' </summary>
    Private Function ConvertIncludedItem(ByVal pobjIncItem As WSG2B.IncludedItemsType) As EntityWELRAVIOServices.IncludedItemsType
        Dim lobjReturnValue As EntityWELRAVIOServices.IncludedItemsType = Nothing
        Dim lstrItem() As String = Nothing
        Dim lstrName As String = String.Empty
        ' Other is the starting value, so any source category not listed in the Select below
        ' arrives as Other, the same fallback ConvertCustomizationCategory uses.
        Dim lenmcat As EntityWELRAVIOServices.CustomizationCategoryEnum = EntityWELRAVIOServices.CustomizationCategoryEnum.Other
        If pobjIncItem.Item IsNot Nothing Then
            ReDim lstrItem(pobjIncItem.Item.Length - 1)
            For i As Integer = 0 To pobjIncItem.Item.Length - 1
                lstrItem(i) = "ID: " & pobjIncItem.Item(i).ItemID.ToString & " Value: " & pobjIncItem.Item(i).Value.ToString
            Next
        End If
        lstrName = DefaultString(pobjIncItem.Name)
        ' This mapping repeats ConvertCustomizationCategory case for case. A category added to one
        ' must be added to the other, or the two paths will disagree.
        Select Case pobjIncItem.Category
            Case WSG2B.CustomizationCategoryEnum.Discount
                lenmcat = EntityWELRAVIOServices.CustomizationCategoryEnum.Discount
            Case WSG2B.CustomizationCategoryEnum.Feature
                lenmcat = EntityWELRAVIOServices.CustomizationCategoryEnum.Feature
            Case WSG2B.CustomizationCategoryEnum.Not_Applicable
                lenmcat = EntityWELRAVIOServices.CustomizationCategoryEnum.Not_Applicable
            Case WSG2B.CustomizationCategoryEnum.Option
                lenmcat = EntityWELRAVIOServices.CustomizationCategoryEnum.Option
            Case WSG2B.CustomizationCategoryEnum.Package
                lenmcat = EntityWELRAVIOServices.CustomizationCategoryEnum.Package
            Case WSG2B.CustomizationCategoryEnum.Other
                lenmcat = EntityWELRAVIOServices.CustomizationCategoryEnum.Other
            Case WSG2B.CustomizationCategoryEnum.Premium
                lenmcat = EntityWELRAVIOServices.CustomizationCategoryEnum.Premium
            Case WSG2B.CustomizationCategoryEnum.Promotion
                lenmcat = EntityWELRAVIOServices.CustomizationCategoryEnum.Promotion
            Case WSG2B.CustomizationCategoryEnum.Property
                lenmcat = EntityWELRAVIOServices.CustomizationCategoryEnum.Property
            Case WSG2B.CustomizationCategoryEnum.Service
                lenmcat = EntityWELRAVIOServices.CustomizationCategoryEnum.Service
            Case WSG2B.CustomizationCategoryEnum.Equipment
                lenmcat = EntityWELRAVIOServices.CustomizationCategoryEnum.Equipment
            Case WSG2B.CustomizationCategoryEnum.Installation
                lenmcat = EntityWELRAVIOServices.CustomizationCategoryEnum.Installation
        End Select


        ' When the source has no Item array, lstrItem is still Nothing here and is passed to the
        ' constructor as Nothing, not as an empty array.
        lobjReturnValue = New EntityWELRAVIOServices.IncludedItemsType(lstrItem, lstrName, lenmcat)

        Return lobjReturnValue
    End Function

    ''' <summary>
    ''' pobjHWType must not be Nothing. Make and Model become empty strings when absent, so the
    ''' result never carries Nothing for them.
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

        ' The hardware category travels in the Value member of the service type.
        Dim lenmCat As EntityWELRAVIOServices.HardwareCategoryEnum = ConvertHWCategory(pobjHWType.Value)

        lobjReturnValue = New EntityWELRAVIOServices.HardwareType(lstrMake, lstrModel, lenmCat)

        Return lobjReturnValue
    End Function

    ''' <summary>
    ''' This maps from the entity enum back to the service enum, the reverse of ConvertHWCategory.
    ''' Any category not listed falls back to SetTopBox, so a value added to the entity enum but not
    ''' here is sent as SetTopBox.
    ''' </summary>
    Private Function Convert_ToWSHWCategory(ByVal pobjHWType As EntityWELRAVIOServices.HardwareCategoryEnum) As WSG2B.HardwareCategoryEnum
        Dim lobjReturnValue As WSG2B.HardwareCategoryEnum = WSG2B.HardwareCategoryEnum.SetTopBox

        Select Case pobjHWType
            Case EntityWELRAVIOServices.HardwareCategoryEnum.CableCARD
                lobjReturnValue = WSG2B.HardwareCategoryEnum.CableCARD
            Case EntityWELRAVIOServices.HardwareCategoryEnum.CableModem
                lobjReturnValue = WSG2B.HardwareCategoryEnum.CableModem
            Case EntityWELRAVIOServices.HardwareCategoryEnum.DVRSetTopBox
                lobjReturnValue = WSG2B.HardwareCategoryEnum.DVRSetTopBox
            Case EntityWELRAVIOServices.HardwareCategoryEnum.HDDVRSetTopBox
                lobjReturnValue = WSG2B.HardwareCategoryEnum.HDDVRSetTopBox
            Case EntityWELRAVIOServices.HardwareCategoryEnum.HDSetTopBox
                lobjReturnValue = WSG2B.HardwareCategoryEnum.HDSetTopBox
            Case EntityWELRAVIOServices.HardwareCategoryEnum.MobilePhone
                lobjReturnValue = WSG2B.HardwareCategoryEnum.MobilePhone
            Case EntityWELRAVIOServices.HardwareCategoryEnum.SetTopBox
                lobjReturnValue = WSG2B.HardwareCategoryEnum.SetTopBox
            Case EntityWELRAVIOServices.HardwareCategoryEnum.VoiceModem
                lobjReturnValue = WSG2B.HardwareCategoryEnum.VoiceModem
        End Select

        Return lobjReturnValue
    End Function
    ''' <summary>
    ''' Any service category not listed falls back to SetTopBox. Keep this list in step with
    ''' Convert_ToWSHWCategory so a value maps the same way in both directions.
    ''' </summary>
    Private Function ConvertHWCategory(ByVal pobjHWType As WSG2B.HardwareCategoryEnum) As EntityWELRAVIOServices.HardwareCategoryEnum
        Dim lenmReturnvalue As EntityWELRAVIOServices.HardwareCategoryEnum = EntityWELRAVIOServices.HardwareCategoryEnum.SetTopBox
        Select Case pobjHWType
            Case WSG2B.HardwareCategoryEnum.CableCARD
                lenmReturnvalue = EntityWELRAVIOServices.HardwareCategoryEnum.CableCARD
            Case WSG2B.HardwareCategoryEnum.CableModem
                lenmReturnvalue = EntityWELRAVIOServices.HardwareCategoryEnum.CableModem
            Case WSG2B.HardwareCategoryEnum.DVRSetTopBox
                lenmReturnvalue = EntityWELRAVIOServices.HardwareCategoryEnum.DVRSetTopBox
            Case WSG2B.HardwareCategoryEnum.HDDVRSetTopBox
                lenmReturnvalue = EntityWELRAVIOServices.HardwareCategoryEnum.HDDVRSetTopBox
            Case WSG2B.HardwareCategoryEnum.HDSetTopBox
                lenmReturnvalue = EntityWELRAVIOServices.HardwareCategoryEnum.HDSetTopBox
            Case WSG2B.HardwareCategoryEnum.MobilePhone
                lenmReturnvalue = EntityWELRAVIOServices.HardwareCategoryEnum.MobilePhone
            Case WSG2B.HardwareCategoryEnum.SetTopBox
                lenmReturnvalue = EntityWELRAVIOServices.HardwareCategoryEnum.SetTopBox
            Case WSG2B.HardwareCategoryEnum.VoiceModem
                lenmReturnvalue = EntityWELRAVIOServices.HardwareCategoryEnum.VoiceModem
        End Select
        Return lenmReturnvalue
    End Function

    ''' <summary>
    ''' pobjElig must not be Nothing. Each Specified flag is copied alongside its value because the
    ''' flag, not the value, tells whether the optional element was present. Dropping a flag would
    ''' make an absent deposit look like a deposit of 0.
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
    ''' This maps to FeatureCategory, a different enum from the one ConvertCustomizationCategory
    ''' produces. Unknown values become Other.
    ''' </summary>
    Private Function ConvertFeatureCategory(ByVal pobjCustomCatEnum As WSG2B.CustomizationCategoryEnum) As FeatureCategory
        Try
            Select Case pobjCustomCatEnum
                Case WSG2B.CustomizationCategoryEnum.Discount
                    Return FeatureCategory.Discount
                Case WSG2B.CustomizationCategoryEnum.Feature
                    Return FeatureCategory.Feature
                Case WSG2B.CustomizationCategoryEnum.Not_Applicable
                    Return FeatureCategory.Not_Applicable
                Case WSG2B.CustomizationCategoryEnum.Option
                    Return FeatureCategory.Option
                Case WSG2B.CustomizationCategoryEnum.Package
                    Return FeatureCategory.Package
                Case WSG2B.CustomizationCategoryEnum.Other
                    Return FeatureCategory.Other
                Case WSG2B.CustomizationCategoryEnum.Premium
                    Return FeatureCategory.Premium
                Case WSG2B.CustomizationCategoryEnum.Promotion
                    Return FeatureCategory.Promotion
                Case WSG2B.CustomizationCategoryEnum.Property
                    Return FeatureCategory.Property
                Case WSG2B.CustomizationCategoryEnum.Service
                    Return FeatureCategory.Service
                Case WSG2B.CustomizationCategoryEnum.Equipment
                    Return FeatureCategory.Equipment
                Case WSG2B.CustomizationCategoryEnum.Installation
                    Return FeatureCategory.Installation
                Case Else
                    Return FeatureCategory.Other
            End Select
        Catch ex As Exception
            ' Only the message survives the rethrow. The exception is reported as a plain
            ' Exception, for example "ConvertFeatureCategory <original message>", without the
            ' original type or stack trace.
            Throw New Exception(System.Reflection.MethodInfo.GetCurrentMethod.Name & " " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Same mapping as ConvertFeatureCategory but into the entity enum. Unknown values become
    ''' Other, and the same rethrow wrapping applies.
    ''' </summary>
    Private Function ConvertCustomizationCategory(ByVal pobjCustomizationCatEnum As WSG2B.CustomizationCategoryEnum) As EntityWELRAVIOServices.CustomizationCategoryEnum
        Try
            Select Case pobjCustomizationCatEnum
                Case WSG2B.CustomizationCategoryEnum.Discount
                    Return EntityWELRAVIOServices.CustomizationCategoryEnum.Discount
                Case WSG2B.CustomizationCategoryEnum.Feature
                    Return EntityWELRAVIOServices.CustomizationCategoryEnum.Feature
                Case WSG2B.CustomizationCategoryEnum.Not_Applicable
                    Return EntityWELRAVIOServices.CustomizationCategoryEnum.Not_Applicable
                Case WSG2B.CustomizationCategoryEnum.Option
                    Return EntityWELRAVIOServices.CustomizationCategoryEnum.Option
                Case WSG2B.CustomizationCategoryEnum.Package
                    Return EntityWELRAVIOServices.CustomizationCategoryEnum.Package
                Case WSG2B.CustomizationCategoryEnum.Other
                    Return EntityWELRAVIOServices.CustomizationCategoryEnum.Other
                Case WSG2B.CustomizationCategoryEnum.Premium
                    Return EntityWELRAVIOServices.CustomizationCategoryEnum.Premium
                Case WSG2B.CustomizationCategoryEnum.Promotion
                    Return EntityWELRAVIOServices.CustomizationCategoryEnum.Promotion
                Case WSG2B.CustomizationCategoryEnum.Property
                    Return EntityWELRAVIOServices.CustomizationCategoryEnum.Property
                Case WSG2B.CustomizationCategoryEnum.Service
                    Return EntityWELRAVIOServices.CustomizationCategoryEnum.Service
                Case WSG2B.CustomizationCategoryEnum.Equipment
                    Return EntityWELRAVIOServices.CustomizationCategoryEnum.Equipment
                Case WSG2B.CustomizationCategoryEnum.Installation
                    Return EntityWELRAVIOServices.CustomizationCategoryEnum.Installation
                Case Else
                    Return EntityWELRAVIOServices.CustomizationCategoryEnum.Other
            End Select
        Catch ex As Exception
            Throw New Exception(System.Reflection.MethodInfo.GetCurrentMethod.Name & " " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' A category not listed, including one added to the service later, is reported as Basic.
    ''' </summary>
    Private Function ConvertVideoCategory(ByVal pobjVideoCat As WSG2B.VideoCategoryEnum) As EntityWELRAVIOServices.VideoCategoryEnum
        Select Case pobjVideoCat
            Case WSG2B.VideoCategoryEnum.Basic
                Return EntityWELRAVIOServices.VideoCategoryEnum.Basic
            Case WSG2B.VideoCategoryEnum.CinemaMAX
                Return EntityWELRAVIOServices.VideoCategoryEnum.CinemaMAX
            Case WSG2B.VideoCategoryEnum.Expanded
                Return EntityWELRAVIOServices.VideoCategoryEnum.Expanded
            Case WSG2B.VideoCategoryEnum.HBOCinemaMAX
                Return EntityWELRAVIOServices.VideoCategoryEnum.HBOCinemaMAX
            Case WSG2B.VideoCategoryEnum.Preferred
                Return EntityWELRAVIOServices.VideoCategoryEnum.Preferred
            Case WSG2B.VideoCategoryEnum.Premier
                Return EntityWELRAVIOServices.VideoCategoryEnum.Premier
            Case WSG2B.VideoCategoryEnum.PremierMAX
                Return EntityWELRAVIOServices.VideoCategoryEnum.PremierMAX
            Case WSG2B.VideoCategoryEnum.Sports
                Return EntityWELRAVIOServices.VideoCategoryEnum.Sports
            Case Else
                Return EntityWELRAVIOServices.VideoCategoryEnum.Basic
        End Select

    End Function

    ''' <summary>
    ''' Anything other than OneTime is treated as Monthly.
    ''' </summary>
    Private Function ConvertPriceFrequency(ByVal pobjPriceEnum As WSG2B.PriceFrequencyEnum) As PriceFrequency
        Try
            Select Case pobjPriceEnum
                Case WSG2B.PriceFrequencyEnum.Monthly
                    Return PriceFrequency.Monthly
                Case WSG2B.PriceFrequencyEnum.OneTime
                    Return PriceFrequency.OneTime
                Case Else
                    Return PriceFrequency.Monthly
            End Select
        Catch ex As Exception
            Throw New Exception(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Same rule as ConvertPriceFrequency, but into the entity enum: anything other than OneTime
    ''' becomes Monthly.
    ''' </summary>
    Private Function ConvertPriceFrequencyEnum(ByVal pobjPriceEnum As WSG2B.PriceFrequencyEnum) As EntityWELRAVIOServices.PriceFrequencyEnum
        Try
            Select Case pobjPriceEnum
                Case WSG2B.PriceFrequencyEnum.Monthly
                    Return EntityWELRAVIOServices.PriceFrequencyEnum.Monthly
                Case WSG2B.PriceFrequencyEnum.OneTime
                    Return EntityWELRAVIOServices.PriceFrequencyEnum.OneTime
                Case Else
                    Return EntityWELRAVIOServices.PriceFrequencyEnum.Monthly
            End Select
        Catch ex As Exception
            Throw New Exception(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' A service offer type not listed here is reported as DigitalVoice.
    ''' </summary>
    Private Function ConvertOfferType(ByVal pobjType As WSG2B.OfferTypeEnum) As EntityWELRAVIOServices.OfferTypeEnum
        Select Case pobjType
            Case WSG2B.OfferTypeEnum.DigitalVoice
                Return EntityWELRAVIOServices.OfferTypeEnum.DigitalVoice
            Case WSG2B.OfferTypeEnum.Video
                Return EntityWELRAVIOServices.OfferTypeEnum.Video
            Case WSG2B.OfferTypeEnum.InternetService
                Return EntityWELRAVIOServices.OfferTypeEnum.InternetService
            Case WSG2B.OfferTypeEnum.TV_Anywhere
                Return EntityWELRAVIOServices.OfferTypeEnum.TV_Anywhere
            Case Else
                Return EntityWELRAVIOServices.OfferTypeEnum.DigitalVoice
        End Select
    End Function

    ''' <summary>
    ''' Returns Nothing, not an empty array, when the input is Nothing or empty, so callers must
    ''' check for Nothing before iterating.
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

    ''' <summary>
    ''' A missing price yields Monthly, an empty description and a value of 0 rather than Nothing.
    ''' Here any frequency other than Monthly becomes OneTime, whereas ConvertPriceFrequencyEnum
    ''' sends unknown values to Monthly.
    ''' </summary>
    Private Function ConvertPriceType(ByVal pobjWELRAVIOPrice As WSG2B.PriceType) As EntityWELRAVIOServices.PriceType
        Dim retVal As New EntityWELRAVIOServices.PriceType(EntityWELRAVIOServices.PriceFrequencyEnum.Monthly, String.Empty, 0)
        If pobjWELRAVIOPrice IsNot Nothing Then
            If pobjWELRAVIOPrice.Frequency = WSG2B.PriceFrequencyEnum.Monthly Then
                retVal.Frequency = EntityWELRAVIOServices.PriceFrequencyEnum.Monthly
            Else
                retVal.Frequency = EntityWELRAVIOServices.PriceFrequencyEnum.OneTime
            End If
            retVal.Description = DefaultString(pobjWELRAVIOPrice.Description)
            retVal.DisplayField = pobjWELRAVIOPrice.Display
            ' Display and its Specified flag are copied as a pair, so an absent Display stays
            ' distinguishable from a false one.
            retVal.DisplayFieldSpecified = pobjWELRAVIOPrice.DisplaySpecified
            retVal.Value = pobjWELRAVIOPrice.Value
        End If

        Return retVal
    End Function
    ''' <summary>
    ''' Overload for CustomizablePriceType. Its default value is the string "0", because this type's
    ''' constructor takes the value as text. The frequency rule is the same as in the PriceType
    ''' overload: anything but Monthly becomes OneTime.
    ''' </summary>
    Private Function ConvertPriceType(ByVal pobjWELRAVIOPrice As WSG2B.CustomizablePriceType) As EntityWELRAVIOServices.CustomizablePriceType
        Dim retVal As New EntityWELRAVIOServices.CustomizablePriceType(EntityWELRAVIOServices.PriceFrequencyEnum.Monthly, String.Empty, "0")
        If pobjWELRAVIOPrice IsNot Nothing Then
            If pobjWELRAVIOPrice.Frequency = WSG2B.PriceFrequencyEnum.Monthly Then
                retVal.Frequency = EntityWELRAVIOServices.PriceFrequencyEnum.Monthly
            Else
                retVal.Frequency = EntityWELRAVIOServices.PriceFrequencyEnum.OneTime
            End If
            retVal.Description = DefaultString(pobjWELRAVIOPrice.Description)
            retVal.DisplayField = pobjWELRAVIOPrice.Display
            retVal.DisplayFieldSpecified = pobjWELRAVIOPrice.DisplaySpecified
            retVal.Value = pobjWELRAVIOPrice.Value
        End If

        Return retVal
    End Function

    ''' <summary>
    ''' A missing speed yields a default DataSpeedType. An unrecognised unit becomes Kbps, and the
    ''' number is never rescaled, so 1500 with an unknown unit is read as 1500 Kbps.
    ''' </summary>
    Private Function ConvertDataSpeedType(ByVal pobjWELRAVIOSpeed As WSG2B.DataSpeedType) As EntityWELRAVIOServices.DataSpeedType
        Dim retVal As New EntityWELRAVIOServices.DataSpeedType
        If pobjWELRAVIOSpeed IsNot Nothing Then
            retVal.Value = pobjWELRAVIOSpeed.Value

            Select Case pobjWELRAVIOSpeed.Unit
                Case WSG2B.DataRateEnum.Kbps
                    retVal.Unit = EntityWELRAVIOServices.DataRateEnum.Kbps
                Case WSG2B.DataRateEnum.Mbps
                    retVal.Unit = EntityWELRAVIOServices.DataRateEnum.Mbps
                Case Else
                    retVal.Unit = EntityWELRAVIOServices.DataRateEnum.Kbps
            End Select
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' A service value not listed here is reported as D.
    ''' </summary>
    Private Function ConvertCableService(ByVal pobj As WSG2B.CableServiceEnum) As EntityWELRAVIOServices.CableServiceEnum
        Select Case pobj
            Case WSG2B.CableServiceEnum.D
                Return EntityWELRAVIOServices.CableServiceEnum.D
            Case WSG2B.CableServiceEnum.E
                Return EntityWELRAVIOServices.CableServiceEnum.E
            Case WSG2B.CableServiceEnum.F
                Return EntityWELRAVIOServices.CableServiceEnum.F
            Case WSG2B.CableServiceEnum.G
                Return EntityWELRAVIOServices.CableServiceEnum.G
            Case WSG2B.CableServiceEnum.Basic
                Return EntityWELRAVIOServices.CableServiceEnum.Basic
            Case WSG2B.CableServiceEnum.Digi_BB
                Return EntityWELRAVIOServices.CableServiceEnum.Digi_BB
            Case WSG2B.CableServiceEnum.Roadrunner
                Return EntityWELRAVIOServices.CableServiceEnum.Roadrunner
            Case WSG2B.CableServiceEnum.TV_Anywhere
                Return EntityWELRAVIOServices.CableServiceEnum.TV_Anywhere
            Case Else
                Return EntityWELRAVIOServices.CableServiceEnum.D
        End Select
    End Function

    ''' <summary>
    ''' pobjChannels must not be Nothing. A Nothing Channel array leaves the result's Channel unset.
    ''' An empty array gives ReDim with an upper bound of -1, which produces a zero-length array,
    ''' unlike ConvertSelectionType, which leaves Choice unset when empty.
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
    ''' Day.
    ''' </summary>
    Private Function ConvertContract(ByVal pobj As WSG2B.ContractType) As EntityWELRAVIOServices.ContractType
        Dim retVal As New EntityWELRAVIOServices.ContractType
        If pobj IsNot Nothing Then
            retVal.Description = pobj.Description
            retVal.EarlyTermFee = pobj.EarlyTermFee
            Select Case pobj.LengthRate
                Case WSG2B.ContractLengthRateEnum.Day
                    retVal.LengthRate = EntityWELRAVIOServices.ContractLengthRateEnum.Day
                Case WSG2B.ContractLengthRateEnum.Month
                    retVal.LengthRate = EntityWELRAVIOServices.ContractLengthRateEnum.Month
                Case WSG2B.ContractLengthRateEnum.Week
                    retVal.LengthRate = EntityWELRAVIOServices.ContractLengthRateEnum.Week
                Case WSG2B.ContractLengthRateEnum.Year
                    retVal.LengthRate = EntityWELRAVIOServices.ContractLengthRateEnum.Year
                Case Else
                    retVal.LengthRate = EntityWELRAVIOServices.ContractLengthRateEnum.Day
            End Select
            ' TermsAndConditions is always set to empty here and never taken from the source.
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
            retVal.BillingAddress = New WSG2B.UnparsedUSAddressType
            With pobjWELRAVIO.BillingAddress
                ' The entity address uses street fields while the service uses address-line
                ' fields: Street1 maps to AddressLine and Street2 to Suite.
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
        ' The card name is always assigned. A card type not listed in ConvertCreditCardname is
        ' sent as Visa.
        retVal.Name = ConvertCreditCardname(pobjWELRAVIO.Name)
        If Not pobjWELRAVIO.Number Is Nothing Then
            retVal.Number = pobjWELRAVIO.Number
        End If
        If Not pobjWELRAVIO.SecurityCode Is Nothing Then
            retVal.SecurityCode = pobjWELRAVIO.SecurityCode
        End If

        Return retVal
    End Function

    ''' <summary>
    ''' Any card type not listed, including one added to the entity enum later, is sent as Visa.
    ''' </summary>
    Private Function ConvertCreditCardname(ByVal poName As EntityWELRAVIOServices.CreditCardEnum) As WSG2B.CreditCardEnum
        Select Case poName
            Case EntityWELRAVIOServices.CreditCardEnum.Amex
                Return WSG2B.CreditCardEnum.Amex
            Case EntityWELRAVIOServices.CreditCardEnum.Diners
                Return WSG2B.CreditCardEnum.Diners
            Case EntityWELRAVIOServices.CreditCardEnum.Discover
                Return WSG2B.CreditCardEnum.Discover
            Case EntityWELRAVIOServices.CreditCardEnum.MC
                Return WSG2B.CreditCardEnum.MC
            Case EntityWELRAVIOServices.CreditCardEnum.Visa
                Return WSG2B.CreditCardEnum.Visa
            Case Else
                Return WSG2B.CreditCardEnum.Visa
        End Select

    End Function
#End Region

End Class
