' Converts offer objects from the WSG2B service types into catalog entities: features, bundles,
' service plans, included items, promotions and hardware lists, and loads business rules from XML
' held in application state. BuildBundle takes an offer plus a dictionary of already built service
' plans. It gets customization features from ConvertWELRAVIOCustomizationsToFeatures, hardware
' from ConvertHWTypesFromWELRAVIO and included items from FormatIncludedItems, which calls the
' included-item overload of BuildFeature and adds the results to the bundle's feature dictionary
' in place. BuildServicePlan takes the lists its caller prepared, then fills video, data or voice
' fields by casting the offer to the matching subtype. Each Build method and GenerateMarketingText
' rethrow any failure as a plain Exception whose message starts with the method name.
Imports DraviVio.CommonEntities
Imports DraviVio.CommonEntities.Library
Imports DraviVio.CommonEntities.Library.Enumerations
Imports DraviVio.CommonEntities.Library.Extensions
Imports System.Reflection
Imports DraviVio.CommonEntities.Library.EntityWELRAVIOServices
Imports System.Web
Imports System.Xml
Imports DraviVio.ProviderManagers
Imports System.Web.Services
Imports System.Web.Services.Protocols

Partial Public Class ProviderManager
    Inherits IRalmeTec

#Region "new"


    ''' <summary>
    ''' Builds one parent feature for a customization, with a child feature for each selection
    ''' choice. A number item sets the custom min and max, a selection item sets the choice min and
    ''' max and adds the children, and a text item sets the maximum length. If several items are
    ''' present, the input type of the last recognized one wins. The parent is always built, even
    ''' with no items, and then carries NONE, zero limits and an empty child dictionary.
    ''' </summary>
    Private Function BuildFeature(ByVal customization As WSG2B.CustomizationType, ByVal enumCategory As GWYCategory) As Feature

        Dim objSvcPlanFeature As Feature = Nothing
        ' Child features keyed by their "99"-prefixed ID; handed to the parent as its choice list.
        Dim objSvcPlanFeatureList As New Dictionary(Of String, Feature)
        ' These limits stay 0 unless an item of the matching kind is found, and are then passed to
        ' the parent feature.
        Dim intMaxChoice As Integer = 0
        Dim intMinChoice As Integer = 0

        Dim intMaxCustom As Integer = 0
        Dim intMinCustom As Integer = 0
        Dim intCustomLen As Integer = 0


        Dim enumCustomizationInputType As GwyCustomizationInputType = GwyCustomizationInputType.NONE


        Try

            Dim enumItemType As FeatureCategory = _
                    ConvertFeatureCategory(customization.Category)

            If Not customization.Items Is Nothing Then

                'For customizations, only ONE item will ever be returned with the customization,
                'and it is either a SelectionType, a InputTextType or a InputNumberType.
                For Each item As Object In customization.Items

                    ' Matching on full type name means only the exact WSG2B type is recognized; an
                    ' instance of a derived type has a different FullName and falls through every
                    ' branch.
                    Dim strItemType As String = item.GetType.FullName

                    If strItemType = GetType(WSG2B.InputNumberType).FullName Then


                        ' The type name has already matched, so this cast cannot yield Nothing
                        ' here.
                        Dim lCustomItem As WSG2B.InputNumberType = TryCast(item, WSG2B.InputNumberType)

                        intMinCustom = lCustomItem.Min

                        intMaxCustom = lCustomItem.Max

                        enumCustomizationInputType = GwyCustomizationInputType.Number

                    ElseIf strItemType = GetType(WSG2B.SelectionType).FullName Then

                        Dim lSelectionItem As WSG2B.SelectionType = TryCast(item, WSG2B.SelectionType)

                        intMinChoice = lSelectionItem.Min

                        intMaxChoice = lSelectionItem.Max

                        enumCustomizationInputType = GwyCustomizationInputType.Selection

                        ' An empty Choice array has an upper bound of -1, so no children are made.
                        ' A Choice of Nothing throws, and the catch below reports it.
                        For r As Integer = 0 To lSelectionItem.Choice.GetUpperBound(0)
                            Dim enumPriceFrequency As PriceFrequency = _
                            ConvertPriceFrequency(lSelectionItem.Choice(r).Price.Frequency)

                            If lSelectionItem.Choice(r).ChoiceID = "5257" Then

                                System.Diagnostics.Debug.Write("Got 5257 Feature")

                            End If

                            ' The child ID is the choice ID with "99" in front, e.g. ChoiceID "12"
                            ' becomes "9912". The included-item overload builds IDs the same way.
                            ' Price and list price both take Choice.Price.Value, and each child
                            ' copies the selection's Min and Max.
                            objSvcPlanFeature = _
                               New Feature("99" & lSelectionItem.Choice(r).ChoiceID, _
                                           lSelectionItem.Choice(r).Name, _
                                           lSelectionItem.Choice(r).Description, _
                                           enumCategory, _
                                           ServiceType.Feature, _
                                           enumItemType, _
                                           GWYFeatureType.IsCustomization, _
                                           lSelectionItem.Choice(r).Price.Value, _
                                           lSelectionItem.Choice(r).Price.Value, _
                                           enumPriceFrequency, _
                                           lSelectionItem.Choice(r).Price.Display, _
                                           Nothing, _
                                           lSelectionItem.Min,
                                           lSelectionItem.Max, _
                                           0, _
                                           0, _
                                           String.Empty, _
                                           0, _
                                           GwyCustomizationInputType.NONE, _
                                           Nothing)

                            ' Dictionary.Add throws on a repeated choice ID, so two choices with
                            ' the same ID make the whole customization fail through the catch.
                            objSvcPlanFeatureList.Add(objSvcPlanFeature.ID, objSvcPlanFeature)

                        Next r


                    ElseIf strItemType = GetType(WSG2B.InputTextType).FullName Then

                        Dim lTextInput As WSG2B.InputTextType = TryCast(item, WSG2B.InputTextType)

                        intCustomLen = lTextInput.MaxLen

                        enumCustomizationInputType = GwyCustomizationInputType.Text


                    End If

                Next

            End If

            ' The parent keeps the customization's own ID with no prefix. It is marked
            ' NonCustomization with zero prices, and it carries the limits and input type gathered
            ' in the loop together with the child dictionary.
            objSvcPlanFeature = _
                New Feature(customization.CustomizationID, _
                            DefaultString(customization.Name), _
                            DefaultString(customization.Description), _
                            enumCategory, _
                            ServiceType.Feature, _
                            enumItemType, _
                            GWYFeatureType.NonCustomization, _
                            0, _
                            0, _
                            0, _
                            True, _
                            objSvcPlanFeatureList, _
                            intMinChoice, _
                            intMaxChoice, _
                            intMinCustom, _
                            intMaxCustom, _
                            String.Empty, _
                            intCustomLen, _
                            enumCustomizationInputType, _
                            Nothing)

            Return objSvcPlanFeature

        Catch ex As Exception

            ' Only the message is kept, prefixed with the method name, e.g. "BuildFeature Object
            ' reference not set...".
            Throw New Exception(MethodInfo.GetCurrentMethod().Name & " " & ex.Message)

        End Try

    End Function

    ''' <summary>
    ''' Builds an included-item feature, or returns Nothing when the item or its ItemID is Nothing;
    ''' FormatIncludedItems skips Nothing results. The ID is "99" plus the ItemID, and the item's
    ''' Value serves as both name and description. Prices are zero, with no child list and no
    ''' limits. FormatIncludedItems may overwrite the price afterwards for the telephone item.
    ''' </summary>
    Private Function BuildFeature(ByVal includedItems As WSG2B.IncludedItemsItemType, _
                                  ByVal enumCategory As GWYCategory, _
                                  ByVal includedItemsCategory As FeatureCategory) As Feature
        Dim objSvcPlanFeature As Feature = Nothing
        Dim strIncItemName As String

        Try

            If Not includedItems Is Nothing Then

                strIncItemName = includedItems.ItemID

                If Not strIncItemName Is Nothing Then

                    If strIncItemName = "5257" Then

                        System.Diagnostics.Debug.WriteLine("Adding 5257 as included item")

                    End If

                    objSvcPlanFeature = _
                        New Feature("99" & strIncItemName, _
                                    includedItems.Value, _
                                    includedItems.Value, _
                                    enumCategory, _
                                    ServiceType.Feature, _
                                    includedItemsCategory, _
                                    GWYFeatureType.IsIncluded, _
                                    0, _
                                    0, _
                                    0, _
                                    True, _
                                    Nothing, _
                                    0, _
                                    0, _
                                    0, _
                                    0, _
                                    String.Empty, _
                                    0, _
                                    GwyCustomizationInputType.NONE, _
                                    Nothing)

                End If

            End If


            Return objSvcPlanFeature

        Catch ex As Exception

            Throw New Exception(MethodInfo.GetCurrentMethod().Name & " " & ex.Message)

        End Try


    End Function

    ''' <summary>
    ''' Builds a bundle from an offer and the service plans already built for it. After construction
    ''' it adds customizations, included items, hardware, marketing info and optional price details,
    ''' then one extension per video, data or voice plan. Offer, Price and InstallPrice must not be
    ''' Nothing, and neither may objFeatureList. Otherwise the build fails through the catch.
    ''' </summary>
    Private Function BuildBundle(ByVal item As WSG2B.OfferType, _
                         ByVal objFeatureList As Dictionary(Of String, ServicePlan), _
                         ByVal marketingtext As String, _
                         ByVal marketingdetail As String) As Bundle

        Dim objBundle As Bundle
        Dim strMarketingText As String = ""
        Dim lContract As New EntityWELRAVIOServices.ContractType
        Dim objFeatureListBundle As Dictionary(Of String, Feature)
        Dim objBundleCustomizations As Dictionary(Of String, EntityWELRAVIOServices.CustomizationTypeQueryOffers)
        Dim objHardwaretypeList As Dictionary(Of String, EntityWELRAVIOServices.HardwareType)
        Dim objIncludedItemList As Dictionary(Of String, IncludedItemsType)
        Dim lMarketingInfo As MarketingInfoType
        Dim dtlPromo As ServicePlan = Nothing
        Dim objPromoList As Dictionary(Of String, PromotionType)
        Dim strPromoDisclaimer As String
        Dim strPromoOfferName As String
        Dim strWELRAVIOOfferDisclaimer As String
        Dim decWELRAVIOOfferValue As Decimal

        objFeatureListBundle = New Dictionary(Of String, Feature)
        objBundleCustomizations = New Dictionary(Of String, EntityWELRAVIOServices.CustomizationTypeQueryOffers)
        objHardwaretypeList = New Dictionary(Of String, EntityWELRAVIOServices.HardwareType)
        objIncludedItemList = New Dictionary(Of String, IncludedItemsType)
        objPromoList = New Dictionary(Of String, PromotionType)
        lMarketingInfo = Nothing
        ' Promotions

        Try

            ' With a promotion, the first promotion supplies the offer value, disclaimer and name.
            ' Without one, the offer's own price and disclaimer are used and the name is empty.
            ' E.g. a promotion value of 29.99 on a 49.99 price builds the bundle with 29.99 as the
            ' offer value and 49.99 as the price.
            If Not item.Promotion Is Nothing Then
                strWELRAVIOOfferDisclaimer = item.Promotion(0).Disclaimer
                decWELRAVIOOfferValue = item.Promotion(0).Value
                strPromoDisclaimer = item.Promotion(0).Disclaimer
                strPromoOfferName = item.Promotion(0).Name
            Else
                strWELRAVIOOfferDisclaimer = String.Empty
                decWELRAVIOOfferValue = item.Price.Value
                strPromoDisclaimer = item.Disclaimer
                strPromoOfferName = String.Empty
            End If

            If Not item.MarketingInfo Is Nothing Then
                strMarketingText = _
                    GenerateMarketingText(item.MarketingInfo)
            End If


            If Not item.Contract Is Nothing Then
                lContract = ConvertContract(item.Contract)
            End If

            ' If the install price does not parse, TryParse leaves decInstall at 0 and the bundle
            ' is still built.
            Dim decInstall As Decimal = Nothing
            Decimal.TryParse(item.InstallPrice.Value, decInstall)
            objBundle = _
                New Bundle(item.OfferID, _
                               item.ShortName, _
                               item.LongName, _
                               decWELRAVIOOfferValue, _
                               item.Price.Value, _
                               decInstall, _
                               item.InstallPrice.Description, _
                               strPromoOfferName, _
                               strPromoDisclaimer, _
                               strMarketingText, _
                        objFeatureList, lContract)

            objBundle.PriceFrequencyWELRAVIO = ConvertPriceFrequency(item.Price.Frequency)

            ' ConvertWELRAVIOCustomizationsToFeatures receives objBundleCustomizations to fill and
            ' returns the feature dictionary. That dictionary replaces the empty one made above,
            ' so the included-item step below adds to it.
            If Not item.Customization Is Nothing Then

                'Add Base offer customizations
                objFeatureListBundle = ConvertWELRAVIOCustomizationsToFeatures(objBundleCustomizations, item, GWYCategory.Bundle)
                objBundle.Features = objFeatureListBundle

                ' Customizations are attached only when ConvertWELRAVIOCustomizationsToFeatures put
                ' at least one entry into the dictionary passed to it, so a bundle without any
                ' keeps its own default.
                If Not objBundleCustomizations Is Nothing Then

                    If objBundleCustomizations.Count > 0 Then

                        objBundle.Customizations = objBundleCustomizations

                    End If

                End If

            End If

            ' Optional text fields are copied only when present, so the bundle keeps its own
            ' defaults otherwise.
            If Not item.MediumName Is Nothing Then

                objBundle.MediumName = item.MediumName

            End If

            If Not item.TechSupport Is Nothing Then

                objBundle.TechSupport = item.TechSupport

            End If

            If Not item.Price.Description Is Nothing Then

                objBundle.PriceDescription = item.Price.Description

            End If

            If Not item.HardwarePrice Is Nothing AndAlso Not item.HardwarePrice.Description Is Nothing Then

                objBundle.HWPriceDescription = item.HardwarePrice.Description

            End If

            If Not item.DepositPrice Is Nothing AndAlso Not item.DepositPrice.Description Is Nothing Then

                objBundle.DepositPriceDescription = item.DepositPrice.Description

            End If

            ' The install frequency is always converted, unlike the deposit and hardware prices,
            ' which are optional.
            objBundle.InstallPriceFrequency = ConvertPriceFrequency(item.InstallPrice.Frequency)


            If Not item.DepositPrice Is Nothing Then
                ' Convert.ToDecimal throws when the value cannot be converted, so a bad deposit or
                ' hardware price fails the whole bundle, while a bad install price becomes 0.
                objBundle.DepositPrice = Convert.ToDecimal(item.DepositPrice.Value)
                objBundle.DepositPriceFrequency = ConvertPriceFrequency(item.DepositPrice.Frequency)
            End If


            If Not item.HardwarePrice Is Nothing Then
                objBundle.HWPrice = Convert.ToDecimal(item.HardwarePrice.Value)
                objBundle.HWPriceFrequency = ConvertPriceFrequency(item.HardwarePrice.Frequency)
            End If

            objBundle.MovesOffer = item.MovesOffer

            objBundle.Version = item.Version

            ' Hardware types are attached only when at least one was converted.
            objHardwaretypeList = ConvertHWTypesFromWELRAVIO(item)

            If Not objHardwaretypeList Is Nothing Then
                If objHardwaretypeList.Count > 0 Then

                    objBundle.HardwareTypes = objHardwaretypeList

                End If

            End If

            ' FormatIncludedItems adds included-item features straight into objFeatureListBundle.
            ' Assigning Features again below makes them reach the bundle even when no
            ' customizations set Features earlier. This happens only when at least one included
            ' item group was converted.
            objIncludedItemList = FormatIncludedItems(objFeatureListBundle, item, GWYCategory.Bundle)

            If Not objIncludedItemList Is Nothing Then
                If objIncludedItemList.Count > 0 Then

                    objBundle.IncludedItems = objIncludedItemList
                    objBundle.Features = objFeatureListBundle

                End If

            End If

            ' Without marketing info, a placeholder is used with an empty main text and
            ' one-element empty bullet and text arrays, so readers of MarketingInfoWELRAVIO always
            ' get an object.
            If Not item.MarketingInfo Is Nothing Then

                lMarketingInfo = ConvertMarketingInfo(item.MarketingInfo)

            Else
                Dim strMain As String = String.Empty
                Dim arrBullets() As String = {String.Empty}
                Dim arrText() As String = {String.Empty}
                lMarketingInfo = New MarketingInfoType(strMain, arrBullets, arrText)


            End If

            objBundle.MarketingInfoWELRAVIO = lMarketingInfo


            ' Each video, data or voice plan sets its extension. If two plans share a category,
            ' the one enumerated last wins. Plans of other categories and Nothing entries are
            ' ignored.
            For Each pair As KeyValuePair(Of String, ServicePlan) In objFeatureList
                dtlPromo = pair.Value

                If Not dtlPromo Is Nothing Then
                    Select Case dtlPromo.Category
                        Case GWYCategory.Video
                            objBundle.VideoExtension = ConvertVideoExtension(dtlPromo)
                        Case GWYCategory.Data
                            objBundle.DataExtension = ConvertDataExtension(dtlPromo)
                        Case GWYCategory.Voice
                            objBundle.VoiceExtension = ConvertVoiceExtension(dtlPromo)
                    End Select
                End If

            Next

            ' MarketingDetail is set only when _blnaffiliate_notrennotor is False; otherwise the
            ' bundle keeps its default.
            If Not _blnaffiliate_notrennotor Then
                objBundle.MarketingDetail = marketingdetail
            End If
            Return objBundle
        Catch ex As Exception

            Throw New Exception(MethodInfo.GetCurrentMethod().Name & " " & ex.Message)

        End Try

    End Function

    ''' <summary>
    ''' Builds a service plan from an offer, passing the caller's feature, hardware, included item,
    ''' marketing, customization and promotion collections straight to the constructor. It then
    ''' fills the fields of the category given by enumCategory, provided the offer is of the
    ''' matching subtype. Price and InstallPrice must be present.
    ''' </summary>
    Private Function BuildServicePlan(ByVal item As WSG2B.OfferType, _
        ByVal objFeatureList As Dictionary(Of String, Feature), _
        ByVal enumCategory As GWYCategory, _
        ByVal objHWTypeList As Dictionary(Of String, EntityWELRAVIOServices.HardwareType), _
        ByVal objIncItemList As Dictionary(Of String, IncludedItemsType), _
        ByVal objMktInfo As MarketingInfoType, _
        ByVal objCustomizationList As Dictionary(Of String, EntityWELRAVIOServices.CustomizationTypeQueryOffers), _
        ByVal objPromoList As Dictionary(Of String, PromotionType)) As ServicePlan

        Dim strMarketingInfo As String = ""
        Dim decPrice As Decimal
        Dim decDepositFeePrice As Decimal
        Dim decPriceHW As Decimal
        Dim enumContractRateClass As EntityWELRAVIOServices.ContractLengthRateEnum = 0
        Dim objDataPlan As WSG2B.DataOfferType = Nothing
        Dim objVoicePlan As WSG2B.VoiceOfferType = Nothing
        Dim objVideoPlan As WSG2B.VideoOfferType = Nothing
        Dim objSvcPlan As ServicePlan
        Dim strPromoOfferDisclaimer As String
        Dim strPromoOfferName As String
        Dim strWELRAVIOOfferDisclaimer As String
        Dim decWELRAVIOOfferValue As Decimal
        Dim enumItemFrequencyPrice As PriceFrequency
        Dim enumItemFrequencyPriceMR As PriceFrequency
        Dim enumItemFrequencyPriceHW As PriceFrequency
        Dim enumItemFrequencyPriceDeposit As PriceFrequency

        Try


            ' Same promotion rule as BuildBundle: the first promotion, if any, supplies the value,
            ' disclaimer and name.
            If Not item.Promotion Is Nothing Then

                strWELRAVIOOfferDisclaimer = item.Promotion(0).Disclaimer
                decWELRAVIOOfferValue = item.Promotion(0).Value
                strPromoOfferDisclaimer = item.Promotion(0).Disclaimer
                strPromoOfferName = item.Promotion(0).Name

            Else

                strWELRAVIOOfferDisclaimer = String.Empty
                decWELRAVIOOfferValue = item.Price.Value
                strPromoOfferDisclaimer = item.Disclaimer
                strPromoOfferName = String.Empty

            End If

            If Not item.MarketingInfo Is Nothing Then
                strMarketingInfo = _
                    GenerateMarketingText(item.MarketingInfo)
            End If

            enumItemFrequencyPrice = _
                ConvertPriceFrequency(item.Price.Frequency)

            ' decPriceHW receives the parsed install price, 0 if parsing fails. Together with
            ' enumItemFrequencyPriceMR, the install frequency, it fills the constructor's install
            ' positions.
            decPriceHW = CType(Nothing, Decimal)
            Decimal.TryParse(item.InstallPrice.Value, decPriceHW)
            enumItemFrequencyPriceMR = _
                ConvertPriceFrequency(item.InstallPrice.Frequency)

            ' Without a hardware price, decPrice stays 0 and its frequency keeps the enum's
            ' default value; the deposit block below follows the same rule.
            If Not item.HardwarePrice Is Nothing Then
                Decimal.TryParse(item.HardwarePrice.Value, decPrice)
                enumItemFrequencyPriceHW = _
                    ConvertPriceFrequency(item.HardwarePrice.Frequency)
            End If

            If Not item.DepositPrice Is Nothing Then
                Decimal.TryParse(item.DepositPrice.Value, decDepositFeePrice)
                enumItemFrequencyPriceDeposit = _
                    ConvertPriceFrequency(item.DepositPrice.Frequency)
            End If

            ' A LengthRate other than these four, or no contract, leaves the rate class at 0.
            If Not item.Contract Is Nothing Then
                If item.Contract.LengthRate = WSG2B.ContractLengthRateEnum.Days Then
                    enumContractRateClass = EntityWELRAVIOServices.ContractLengthRateEnum.m_Days
                ElseIf item.Contract.LengthRate = WSG2B.ContractLengthRateEnum.Months Then
                    enumContractRateClass = EntityWELRAVIOServices.ContractLengthRateEnum.m_Months
                ElseIf item.Contract.LengthRate = WSG2B.ContractLengthRateEnum.Weeks Then
                    enumContractRateClass = EntityWELRAVIOServices.ContractLengthRateEnum.m_Weeks
                ElseIf item.Contract.LengthRate = WSG2B.ContractLengthRateEnum.Years Then
                    enumContractRateClass = EntityWELRAVIOServices.ContractLengthRateEnum.m_Years
                End If
            End If


            ' The If(...) guards pass Nothing for the hardware and deposit descriptions and the
            ' contract fee, value and description when those parts are absent, so a missing part
            ' does not throw here.
            objSvcPlan = _
                New ServicePlan(item.OfferID, _
                                item.ShortName, _
                                item.LongName, _
                                decWELRAVIOOfferValue, _
                                item.Price.Value, _
                                enumCategory, _
                                decPriceHW, _
                                item.InstallPrice.Description, _
                                strPromoOfferName, _
                                strPromoOfferDisclaimer, _
                                strMarketingInfo, _
                                ServiceType.Plan, _
                                objFeatureList, _
                                item.MediumName, _
                                item.TechSupport, _
                                enumItemFrequencyPrice, _
                                item.Price.Description, _
                                enumItemFrequencyPriceMR, _
                                enumItemFrequencyPriceHW, _
                                decPrice, _
                                If(item.HardwarePrice Is Nothing, Nothing, item.HardwarePrice.Description), _
                                enumItemFrequencyPriceDeposit, _
                                decDepositFeePrice, _
                                If(item.DepositPrice Is Nothing, Nothing, item.DepositPrice.Description), _
                                item.Version, If(item.Contract Is Nothing, Nothing, item.Contract.EarlyTermFee), If(item.Contract Is Nothing, Nothing, item.Contract.Value), _
                                enumContractRateClass, objHWTypeList, objIncItemList, _
                                objMktInfo, objCustomizationList, objPromoList, _
                                If(item.Contract Is Nothing, Nothing, item.Contract.Description), item.TermsAndConditions, _
                                item.MovesOffer)

            ' The category argument chooses the branch, but the cast decides whether fields are
            ' filled. A data offer passed with the Video category is left without video fields.
            ' Categories other than these three get no extra fields.
            Select Case enumCategory
                Case GWYCategory.Video
                    objVideoPlan = TryCast(item, WSG2B.VideoOfferType)
                    If Not objVideoPlan Is Nothing Then
                        objSvcPlan.channels = ConvertChannels(objVideoPlan.Channels)
                        objSvcPlan.premiumchannels = ConvertChannels(objVideoPlan.PremiumChannels)
                        objSvcPlan.VideoCategory = ConvertVideoCategory(objVideoPlan.Category)
                        objSvcPlan.Requirements = objVideoPlan.Requirements
                    End If

                Case GWYCategory.Data
                    objDataPlan = TryCast(item, WSG2B.DataOfferType)
                    If Not objDataPlan Is Nothing Then
                        objSvcPlan.uploadSpeed = ConvertDataSpeedType(objDataPlan.UploadSpeed)
                        objSvcPlan.downloadSpeed = ConvertDataSpeedType(objDataPlan.DownloadSpeed)
                        ' DefaultInt, DefaultBool and DefaultString turn the optional service
                        ' values into plain values before they are stored on the plan.
                        objSvcPlan.emailAccounts = DefaultInt(objDataPlan.EmailAccounts)
                        objSvcPlan.webspace = ConvertDiskSpaceType(objDataPlan.Webspace)
                        objSvcPlan.dialupAccess = DefaultBool(objDataPlan.DialUpAccess)
                        objSvcPlan.staticIPAddresses = DefaultInt(objDataPlan.StaticIPAddresses)
                        objSvcPlan.dynamicIPAddresses = DefaultInt(objDataPlan.DynamicIPAddresses)
                        objSvcPlan.Requirements = _
                            DefaultString(objDataPlan.Requirements)

                    End If

                Case GWYCategory.Voice
                    objVoicePlan = TryCast(item, WSG2B.VoiceOfferType)
                    If Not objVoicePlan Is Nothing Then
                        objSvcPlan.longDistanceMinutes = DefaultString(objVoicePlan.LongDistanceMinutes)
                        objSvcPlan.longDistanceCharges = objVoicePlan.LongDistanceCharges
                        objSvcPlan.voiceMailPrice = ConvertPriceType(objVoicePlan.VoiceMailPrice)
                        objSvcPlan.internationalPrice = ConvertPriceType(objVoicePlan.InternationalPrice)
                        objSvcPlan.additionalLinePrice = ConvertPriceType(objVoicePlan.AdditionalLinePrice)
                        objSvcPlan.includes3WayCalling = DefaultBool(objVoicePlan.Includes3WayCalling)
                        objSvcPlan.includesCallerID = DefaultBool(objVoicePlan.IncludesCallerID)
                        objSvcPlan.includesCallerIDWithCallWaiting = DefaultBool(objVoicePlan.IncludesCallerIDWithCallWaiting)
                        objSvcPlan.includesCallReturn = DefaultBool(objVoicePlan.IncludesCallReturn)
                        objSvcPlan.includesCallWaiting = DefaultBool(objVoicePlan.IncludesCallWaiting)
                        objSvcPlan.Requirements = _
                            DefaultString(objVoicePlan.Requirements)

                    End If
            End Select

            Return objSvcPlan

        Catch ex As Exception

            Throw New Exception(MethodInfo.GetCurrentMethod().Name & " " & ex.Message)

        End Try


    End Function

    ''' <summary>
    ''' Parses the XML string held in application state under "BUSINESSRULES" into conflict rules
    ''' keyed by FeatureID and priority rules keyed by ServiceID. If the value is missing or not a
    ''' string, the TryCast gives Nothing, loading fails, and the catch reports it. A repeated
    ''' FeatureID or ServiceID makes Add throw.
    ''' </summary>
    Private Function BuildRules() As Library.Rules


        Dim strConflictFeatures As String
        Dim objDocument As New XmlDocument
        Dim objRoot As XmlNode
        Dim objConflictNodes As XmlNodeList
        Dim objConflictFeatureList As New Dictionary(Of String, Library.Rules.ConflictFeatureRule)
        Dim objConflictFeature As Library.Rules.ConflictFeatureRule
        Dim objConflictFeatureNode As XmlNode
        Dim objServicePriorityNodes As XmlNodeList
        Dim objServicePriorityList As New Dictionary(Of String, Library.Rules.ServicePlanPriority)
        Dim objServicePlanPriority As Library.Rules.ServicePlanPriority
        Dim objServicePriorityNode As XmlNode
        Dim objRules As Library.Rules = Nothing


        Try

            strConflictFeatures = _
                TryCast(HttpContext.Current.Application("BUSINESSRULES"), String)
            ' With no resolver, the document loads without fetching external DTDs or entities.
            objDocument.XmlResolver = Nothing
            objDocument.LoadXml(strConflictFeatures)
            objRoot = objDocument.DocumentElement

            ' The paths are relative to the document element, so Feature nodes must sit under a
            ' ConflictingFeatures child of the root.
            objConflictNodes = objRoot.SelectNodes("./ConflictingFeatures/Feature")
            For Each objConflictFeatureNode In objConflictNodes
                objConflictFeature = LoadConflictFeature(objConflictFeatureNode)
                objConflictFeatureList.Add(objConflictFeature.FeatureID, objConflictFeature)
            Next

            objServicePriorityNodes = objRoot.SelectNodes("./ServicePlanPriorities/ServicePlanPriority")
            For Each objServicePriorityNode In objServicePriorityNodes
                objServicePlanPriority = LoadServicePlanPriorities(objServicePriorityNode)
                objServicePriorityList.Add(objServicePlanPriority.ServiceID, objServicePlanPriority)
            Next

            objRules = New Library.Rules(objConflictFeatureList, objServicePriorityList)

            Return objRules
        Catch ex As Exception

            Throw New Exception(MethodInfo.GetCurrentMethod().Name & " " & ex.Message)

        End Try

    End Function


    ''' <summary>
    ''' Renders marketing info as HTML: the main text in a bold paragraph, the bullets as a list,
    ''' then a &lt;BR&gt; and each text line followed by &lt;BR&gt;. E.g. Main "Fast", Bullet
    ''' {"A","B"}, Text {"x"} gives
    ''' "&lt;p&gt;&lt;strong&gt;Fast&lt;/strong&gt;&lt;/p&gt;&lt;ul&gt;&lt;li&gt;A&lt;/li&gt;&lt;li&gt;B&lt;/li&gt;&lt;/ul&gt;&lt;BR&gt;x&lt;BR&gt;".
    ''' An empty Bullet array still yields "&lt;ul&gt;&lt;/ul&gt;". Values are inserted as given.
    ''' </summary>
    Private Function GenerateMarketingText(ByVal lMarketingInfo As WSG2B.MarketingInfoType) As String
        Dim strMarketingText As String
        Dim i As Integer
        Dim j As Integer
        Try
            strMarketingText = "<p><strong>" & lMarketingInfo.Main & "</strong></p>"
            If Not lMarketingInfo.Bullet Is Nothing Then
                strMarketingText &= "<ul>"

                For i = 0 To lMarketingInfo.Bullet.Length - 1
                    strMarketingText &= "<li>" & lMarketingInfo.Bullet(i) & "</li>"
                Next
                strMarketingText &= "</ul>"
            End If

            If Not lMarketingInfo.Text Is Nothing Then
                strMarketingText &= "<BR>"
                For j = 0 To lMarketingInfo.Text.Length - 1
                    strMarketingText &= lMarketingInfo.Text(j) & "<BR>"
                Next
            End If

            Return strMarketingText

        Catch ex As Exception

            Throw New Exception(MethodInfo.GetCurrentMethod().Name & " " & ex.Message)

        End Try

    End Function

    ''' <summary>
    ''' Converts each included item group into an IncludedItemsType keyed by Name plus
    ''' Category.ToString(). A name "Modem" whose category prints "Hardware" gives the key
    ''' "ModemHardware". As a side effect, it adds a feature for every item in the group to
    ''' pobjSvcPlanFeatureList, which must not be Nothing. A repeated feature ID or group key makes
    ''' Add throw. There is no catch here, so the caller's catch reports it. With no groups, the
    ''' result is an empty dictionary.
    ''' </summary>
    Private Function FormatIncludedItems(ByVal pobjSvcPlanFeatureList As Dictionary(Of String, Feature),
                                         ByVal pobjOffer As WSG2B.OfferType,
                                         ByVal penumCategory As GWYCategory) As Dictionary(Of String, IncludedItemsType)

        Dim objIncludedItemList As New Dictionary(Of String, IncludedItemsType)
        Dim objIncludedItem As IncludedItemsType = Nothing
        Dim objSvcPlanFeature As Feature = Nothing
        Dim enumFeatureCategory As FeatureCategory

        If Not pobjOffer.IncludedItems Is Nothing Then

            objIncludedItemList = New Dictionary(Of String, IncludedItemsType)

            For Each lIncludedItemsType As WSG2B.IncludedItemsType In pobjOffer.IncludedItems

                ' One category per group applies to every item in it.
                enumFeatureCategory = ConvertFeatureCategory(lIncludedItemsType.Category)

                If Not lIncludedItemsType.Item Is Nothing Then

                    For Each lIncludedItemslItemType As WSG2B.IncludedItemsItemType In lIncludedItemsType.Item

                        objSvcPlanFeature = BuildFeature(lIncludedItemslItemType, penumCategory, _
                                                         enumFeatureCategory)
                        If Not objSvcPlanFeature Is Nothing Then

                            ' set telephone included item price from promotion 
                            If lIncludedItemslItemType.ItemID = _strtelephoneFeatureID Then

                                If Not pobjOffer.Promotion Is Nothing Then

                                    ' The match is on the raw ItemID, not the "99"-prefixed
                                    ' feature ID. Price and list price both take the first
                                    ' promotion's value when a promotion exists, else the offer's
                                    ' own price.
                                    objSvcPlanFeature.Price = pobjOffer.Promotion(0).Value
                                    objSvcPlanFeature.ListPrice = pobjOffer.Promotion(0).Value

                                Else

                                    objSvcPlanFeature.Price = pobjOffer.Price.Value
                                    objSvcPlanFeature.ListPrice = pobjOffer.Price.Value

                                End If

                            End If

                            pobjSvcPlanFeatureList.Add(objSvcPlanFeature.ID, objSvcPlanFeature)

                        End If

                    Next

                End If

                ' Called for every group, including groups with no items, so a group can appear in
                ' the result without adding any feature.
                objIncludedItem = ConvertIncludedItem(lIncludedItemsType)

                If Not objIncludedItem Is Nothing Then

                    objIncludedItemList.Add(objIncludedItem.Name & objIncludedItem.Category.ToString(), objIncludedItem)

                End If

            Next

        End If

        Return objIncludedItemList

    End Function

    ''' <summary>
    ''' Converts every promotion on the offer into a dictionary keyed by PromotionID, skipping
    ''' Nothing results. A repeated PromotionID throws from Add, and with no promotions the result
    ''' is empty. Exceptions are not caught here.
    ''' </summary>
    Private Function FormatPromotionList(ByVal pobjOffer As WSG2B.OfferType) As Dictionary(Of String, PromotionType)

        Dim objPromoList As New Dictionary(Of String, PromotionType)
        Dim objPromotion As PromotionType = Nothing

        If Not pobjOffer.Promotion Is Nothing Then

            objPromoList = New Dictionary(Of String, PromotionType)

            For Each lPromotionType As WSG2B.PromotionType In pobjOffer.Promotion

                objPromotion = ConvertPromotion(lPromotionType)

                If Not objPromotion Is Nothing Then

                    objPromoList.Add(objPromotion.PromotionID, objPromotion)

                End If

            Next

        End If

        Return objPromoList

    End Function

    ''' <summary>
    ''' Converts the offer's qualified hardware into a dictionary keyed by Make, Model and Value
    ''' joined as text. For example, Make "X", Model "200" and Value 5 give "X2005". Nothing entries
    ''' and failed conversions are skipped. A repeated key throws from Add, and Make and Model must
    ''' be non-null for ToString. The result is empty, never Nothing, when there is no hardware;
    ''' BuildBundle attaches it only when it has entries.
    ''' </summary>
    Private Function ConvertHWTypesFromWELRAVIO(ByVal pobjOffer As WSG2B.OfferType) As Dictionary(Of String, EntityWELRAVIOServices.HardwareType)

        Dim objHardwaretypeList As New Dictionary(Of String, EntityWELRAVIOServices.HardwareType)
        Dim objQualifiedHardware As EntityWELRAVIOServices.HardwareType = Nothing

        objHardwaretypeList = New Dictionary(Of String, EntityWELRAVIOServices.HardwareType)

        If Not pobjOffer.QualifiedHardware Is Nothing Then

            For Each qualhwtemp As WSG2B.HardwareType In pobjOffer.QualifiedHardware

                If Not qualhwtemp Is Nothing Then

                    objQualifiedHardware = ConvertHWType(qualhwtemp)

                    If Not objQualifiedHardware Is Nothing Then

                        objHardwaretypeList.Add(objQualifiedHardware.Make.ToString() & objQualifiedHardware.Model.ToString() & objQualifiedHardware.Value.ToString(), objQualifiedHardware)


                    End If

                End If

            Next

        End If

        Return objHardwaretypeList

    End Function

#End Region


End Class
