' Turns the offer list from the WSG2B service into a ProductCatalog of service plans and bundles,
' and maps service offer and discount arrays onto the library's own entity types.
' BuildProductCatalog first splits offers into bundled and plain ones and builds a ServicePlan for
' each plain offer through the conversion helpers. In live mode it also records one content-key
' row per offer, so names and detail text can be fetched in two batch queries before bundles are
' assembled. Bundles are built only after every plan exists, because a bundle looks up its member
' plans by offer ID. Video and Data plans then take required-feature prices from the a la carte
' offers, which are kept out of the catalog.
Imports DraviVio.CommonEntities.Library
Imports DraviVio.CommonEntities.Library.Enumerations
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Configuration
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Web
Partial Public Class ProviderManager
    Inherits DraviVio.CommonEntities.Library.IRalmeTec

#Region "declarations"

    ''' <summary>
    ''' Builds the catalog in four passes: build plans and collect bundles, fetch content, assemble
    ''' bundles from plans, then apply a la carte prices. It reads and writes the shared fields
    ''' _strContentParams, _dctCatalogContent and _dctCatalogContentDetail. Any exception is
    ''' rethrown as a new Exception whose message is this method's name followed by the original
    ''' message; the original exception is not attached as the inner exception.
    ''' </summary>
    Private Function BuildProductCatalog(ByVal pobjMSOOfferList() As RalmeTec.WSG2B.OfferType, ByVal pintAffiliateID As Integer, ByVal pintTrackingID As Integer) As DraviVio.CommonEntities.Library.ProductCatalog
        Try

            Dim objServicePlan As DraviVio.CommonEntities.Library.ServicePlan = Nothing
            ' Plans are keyed by OfferID. Bundles find their members here, and the price pass
            ' walks its values, so a duplicate OfferID in the input makes Add throw and the whole
            ' call fails.
            Dim dctServicePlan As Dictionary(Of String, DraviVio.CommonEntities.Library.ServicePlan) = New Dictionary(Of String, DraviVio.CommonEntities.Library.ServicePlan)
            Dim objChoiceID As Object = Nothing
            Dim objChoiceType As RalmeTec.WSG2B.SelectionType = Nothing
            Dim strOfferIDs() As String
            Dim objOfferType As RalmeTec.WSG2B.OfferType = Nothing
            Dim lstBundle As New List(Of String)
            ' Each bundled offer maps to the list of member offer IDs that AddToBundle collects.
            ' The list is resolved to plans only after the first loop ends.
            Dim dctBundles As New Dictionary(Of RalmeTec.WSG2B.BundledOfferType, List(Of String))
            ' A single instance is created before the loop and passed for every offer to both
            ' ConvertWELRAVIOCustomizationsToFeatures and BuildServicePlan.
            Dim dctCustomizations As Dictionary(Of String, DraviVio.CommonEntities.Library.EntityWELRAVIOServices.CustomizationTypeQueryOffers)
            Dim dctFeatures As New Dictionary(Of String, DraviVio.CommonEntities.Library.Feature)
            Dim dctHardwareType As New Dictionary(Of String, DraviVio.CommonEntities.Library.EntityWELRAVIOServices.HardwareType)
            Dim dctIncludedItemType As Dictionary(Of String, DraviVio.CommonEntities.Library.EntityWELRAVIOServices.IncludedItemsType)
            Dim objMarketing As DraviVio.CommonEntities.Library.EntityWELRAVIOServices.MarketingInfoType
            Dim objProductCatalog As DraviVio.CommonEntities.Library.ProductCatalog = Nothing
            Dim strOffer As String
            Dim strOfferDetail As String
            Dim dctPromo As Dictionary(Of String, DraviVio.CommonEntities.Library.EntityWELRAVIOServices.PromotionType)
            Dim dctBundlesPlans As New Dictionary(Of String, DraviVio.CommonEntities.Library.ServicePlan)
            Dim objOfferBundle As DraviVio.CommonEntities.Library.Bundle = Nothing
            Dim dctBundle As New Dictionary(Of String, DraviVio.CommonEntities.Library.Bundle)
            Dim objContentKey As DataTable
            Dim ds As DataSet
            Dim contentRow As DataRow
            Dim Row As DataRow
            Dim objCategory As Enumerations.GWYCategory

            ' Eight-slot buffer whose order matches the eight columns of the content-key table: a
            ' marker, the offer ID, two fixed codes, then region, KMA, billing station and FTA.
            ' Setting ItemArray copies the values into the row, so the buffer can be reused for
            ' each row. The last four slots are filled only from nonzero or nonempty fields.
            strOfferIDs = New String(7) {
                Nothing,
                Nothing,
                Nothing,
                Nothing,
                Nothing,
                Nothing,
                Nothing,
                Nothing}
            dctIncludedItemType = New Dictionary(Of String, DraviVio.CommonEntities.Library.EntityWELRAVIOServices.IncludedItemsType)
            dctCustomizations = New Dictionary(Of String, DraviVio.CommonEntities.Library.EntityWELRAVIOServices.CustomizationTypeQueryOffers)
            dctPromo = New Dictionary(Of String, DraviVio.CommonEntities.Library.EntityWELRAVIOServices.PromotionType)
            objMarketing = Nothing
            strOffer = ""
            strOfferDetail = ""
            Dim objVideoAlaCarte As RalmeTec.WSG2B.OfferType = Nothing
            Dim objDataAlaCarte As RalmeTec.WSG2B.OfferType = Nothing

            ' Key table for the content lookup. Later it is wrapped in a DataSet named "Content"
            ' and serialized with GetXml, so each column name becomes an XML element name in the
            ' query parameters.
            objContentKey = New DataTable("ContentKey")
            objContentKey.Columns.Add("USERCONTROL", System.Type.GetType("System.String"))
            objContentKey.Columns.Add("OWNER", System.Type.GetType("System.String"))
            objContentKey.Columns.Add("OWNERTYPE", System.Type.GetType("System.String"))
            objContentKey.Columns.Add("LOCALE", System.Type.GetType("System.String"))
            objContentKey.Columns.Add("REGION", System.Type.GetType("System.String"))
            objContentKey.Columns.Add("KMA", System.Type.GetType("System.String"))
            objContentKey.Columns.Add("BILLINGSTATION", System.Type.GetType("System.String"))
            objContentKey.Columns.Add("FTA", System.Type.GetType("System.String"))

            ' Live and non-live modes build plans the same way; only live mode adds content-key
            ' rows. In both modes the offers whose IDs match the a la carte IDs in application
            ' state are skipped here and picked up in the later price pass.
            For Each objOfferType In pobjMSOOfferList
                'Controls whether to call live providers
                If (_blnLIVE) Then
                    'prevents the VideoAlacarte and DataAlacarte plans from being added to the catalog
                    If (objOfferType.OfferID <> TryCast(HttpContext.Current.Application("VideoAlaCartePlanID"), String) AndAlso objOfferType.OfferID <> TryCast(HttpContext.Current.Application("DataAlaCartePlanID"), String)) Then
                        ' The type is compared by full name, so only offers of exactly
                        ' BundledOfferType are treated as bundles.
                        If (objOfferType.GetType.FullName = GetType(RalmeTec.WSG2B.BundledOfferType).FullName) Then

                            'get's bundles combined with service plans
                            lstBundle = AddToBundle(dctBundles, objOfferType)

                            ' Bundle rows carry "1" in the third column, while plan rows carry
                            ' "2"; both start with the marker "Offer", which the detail query
                            ' later rewrites.
                            Row = objContentKey.NewRow()
                            strOfferIDs(0) = "Offer"
                            strOfferIDs(1) = objOfferType.OfferID
                            strOfferIDs(2) = "1"
                            strOfferIDs(3) = "1"
                            If Not _intRegionID = 0 Then strOfferIDs(4) = _intRegionID.ToString()
                            If Not _intKMAId = 0 Then strOfferIDs(5) = _intKMAId.ToString()
                            If Not _intBillingStationID = 0 Then strOfferIDs(6) = _intBillingStationID.ToString()
                            If Not _strFTAID Is Nothing AndAlso _strFTAID <> "" Then strOfferIDs(7) = _strFTAID
                            Row.ItemArray = strOfferIDs

                            objContentKey.Rows.Add(Row)
                        Else
                            'get's plans apart from bundles
                            objCategory = GetCategoryFromOfferName(objOfferType)
                            ' Features must be built first because FormatIncludedItems and
                            ' BuildServicePlan both take the resulting dictionary.
                            dctFeatures = ConvertWELRAVIOCustomizationsToFeatures(dctCustomizations, objOfferType, objCategory)

                            dctHardwareType = ConvertHWTypesFromWELRAVIO(objOfferType)

                            ' Live mode never passes Nothing for marketing. A missing
                            ' MarketingInfo becomes an empty headline with one-element empty media
                            ' and promotion arrays. The non-live branch passes Nothing instead.
                            If Not (objOfferType.MarketingInfo Is Nothing) Then
                                objMarketing = ConvertMarketingInfo(objOfferType.MarketingInfo)
                            Else
                                Dim strHeadline As String = String.Empty
                                Dim strMediaTypeID() As String = {String.Empty}
                                Dim strPromotionID() As String = {String.Empty}
                                objMarketing = New EntityWELRAVIOServices.MarketingInfoType(strHeadline, strMediaTypeID, strPromotionID)
                            End If

                            'Returns Dictionary of IncludedItemType Name and IncludedItemType Object to put into ServicePlan Object
                            dctIncludedItemType = FormatIncludedItems(dctFeatures, objOfferType, objCategory)

                            'Add the Promotions here
                            dctPromo = FormatPromotionList(objOfferType)

                            ' Same key layout as the bundle row, with "2" in the third column.
                            Row = objContentKey.NewRow()
                            strOfferIDs(0) = "Offer"
                            strOfferIDs(1) = objOfferType.OfferID
                            strOfferIDs(2) = "2"
                            strOfferIDs(3) = "1"
                            If Not _intRegionID = 0 Then strOfferIDs(4) = _intRegionID.ToString()
                            If Not _intKMAId = 0 Then strOfferIDs(5) = _intKMAId.ToString()
                            If Not _intBillingStationID = 0 Then strOfferIDs(6) = _intBillingStationID.ToString()
                            If Not _strFTAID Is Nothing AndAlso _strFTAID <> "" Then strOfferIDs(7) = _strFTAID
                            Row.ItemArray = strOfferIDs

                            objContentKey.Rows.Add(Row)

                            objServicePlan = BuildServicePlan(objOfferType, dctFeatures, objCategory, dctHardwareType, dctIncludedItemType, objMarketing, dctCustomizations, dctPromo)
                            ' Add throws on a repeated OfferID, which ends the whole build through
                            ' the outer handler.
                            dctServicePlan.Add(objOfferType.OfferID, objServicePlan)
                        End If
                    End If
                Else
                    'prevents the VideoAlacarte and DataAlacarte plans from being added to the catalog
                    If (objOfferType.OfferID <> TryCast(HttpContext.Current.Application("VideoAlaCartePlanID"), String) AndAlso objOfferType.OfferID <> TryCast(HttpContext.Current.Application("DataAlaCartePlanID"), String)) Then
                        ' The non-live path adds no content-key rows, so the table stays empty and
                        ' _strContentParams is not rebuilt during this call.
                        If (objOfferType.GetType.FullName = GetType(RalmeTec.WSG2B.BundledOfferType).FullName) Then

                            'get's bundles combined with service plans
                            lstBundle = AddToBundle(dctBundles, objOfferType)

                        Else
                            'get's plans apart from bundles
                            objCategory = GetCategoryFromOfferName(objOfferType)
                            dctFeatures = ConvertWELRAVIOCustomizationsToFeatures(dctCustomizations, objOfferType, objCategory)

                            dctHardwareType = ConvertHWTypesFromWELRAVIO(objOfferType)

                            If Not (objOfferType.MarketingInfo Is Nothing) Then
                                objMarketing = ConvertMarketingInfo(objOfferType.MarketingInfo)
                            Else
                                ' In non-live mode BuildServicePlan receives Nothing for marketing
                                ' whenever the offer has none.
                                objMarketing = Nothing
                            End If

                            'Add the Promotions here
                            dctPromo = FormatPromotionList(objOfferType)

                            'Returns Dictionary of IncludedItemType Name and IncludedItemType Object to put into ServicePlan Object
                            dctIncludedItemType = FormatIncludedItems(dctFeatures, objOfferType, objCategory)

                            objServicePlan = BuildServicePlan(objOfferType, dctFeatures, objCategory, dctHardwareType, dctIncludedItemType, objMarketing, dctCustomizations, dctPromo)
                            dctServicePlan.Add(objOfferType.OfferID, objServicePlan)
                        End If
                    End If
                End If
            Next

            ' Content is fetched only when _blnaffiliate_notrennotor is False. Otherwise the
            ' lookups below use the content dictionaries as they already stand.
            If Not _blnaffiliate_notrennotor Then

                ' The parameters are serialized only when rows exist. Otherwise _strContentParams
                ' keeps whatever value it already held, and the queries below run with that value
                ' if it is not Nothing.
                If objContentKey.Rows.Count > 0 Then
                    'dataset contains the columns for each content piece needed from content key in database
                    ds = New DataSet("Content")
                    ' A DataTable can be added to a DataSet only while it belongs to no other set.
                    ' The table is fresh here, and objContentKey is reassigned to the query result
                    ' just after.
                    ds.Tables.Add(objContentKey)
                    _strContentParams = ds.GetXml
                End If
                If Not (_strContentParams Is Nothing) Then
                    Try
                        'Returns content based upon affiliate and locale
                        objContentKey = GetMultipleContent(_strContentParams)
                        ' The first two columns of the returned table are read as key and text.
                        ' Rows where either is empty are skipped, and a repeated key makes Add
                        ' throw into the handler below, which also skips the detail query.
                        If Not (objContentKey Is Nothing) Then
                            ' A new dictionary replaces the previous one only when the query
                            ' returns a table. A Nothing result leaves the earlier content in
                            ' place.
                            _dctCatalogContent = New Dictionary(Of String, String)
                            For Each contentRow In objContentKey.Rows()
                                If contentRow.ItemArray(0).ToString <> "" AndAlso contentRow.ItemArray(1).ToString <> "" Then
                                    _dctCatalogContent.Add(TryCast(contentRow.ItemArray(0), String), TryCast(contentRow.ItemArray(1), String))
                                End If
                            Next
                        End If
                        ' Reuses the same keys for the detail query by swapping the marker value.
                        ' For example, <USERCONTROL>Offer</USERCONTROL> becomes
                        ' <USERCONTROL>offerdetail:body</USERCONTROL>. The rewritten string stays
                        ' in the field after this call.
                        _strContentParams = _strContentParams.Replace(">Offer<", ">offerdetail:body<")
                        'Returns content based upon affiliate and locale
                        objContentKey = GetMultipleContent(_strContentParams)
                        If Not (objContentKey Is Nothing) Then
                            ' The detail dictionary is replaced by the same rules as the name
                            ' dictionary above.
                            _dctCatalogContentDetail = New Dictionary(Of String, String)
                            For Each contentRow In objContentKey.Rows()
                                If contentRow.ItemArray(0).ToString <> "" AndAlso contentRow.ItemArray(1).ToString <> "" Then
                                    _dctCatalogContentDetail.Add(TryCast(contentRow.ItemArray(0), String), TryCast(contentRow.ItemArray(1), String))
                                End If
                            Next

                        End If
                    Catch ex As Exception
                        ' Failures in either content query are absorbed here, so the catalog is
                        ' still built with whatever content dictionaries exist.
                        ex.ToString()
                    End Try
                End If
            End If
            'loops through keys in bundle dictionary to create each bundle of service plans
            For Each Item As RalmeTec.WSG2B.BundledOfferType In dctBundles.Keys()
                ' Set when a member plan is missing, so this bundle is left out of the catalog.
                Dim blnReturn As Boolean = False
                ' A fresh dictionary for each bundle, because the finished one is handed to
                ' BuildBundle.
                dctBundlesPlans = New Dictionary(Of String, DraviVio.CommonEntities.Library.ServicePlan)
                'loops through the offer ids to pair them with the appropriate service plan
                For Each objService As String In dctBundles(Item)
                    ' Only plain offers built in the first loop can match. A member ID naming
                    ' another bundle or an a la carte offer counts as missing.
                    If dctServicePlan.ContainsKey(objService) Then
                        dctBundlesPlans.Add(objService, dctServicePlan(objService))
                    Else
                        blnReturn = True
                        Dim strMail As String
                        Dim strSupportMail As String
                        Dim strConfig As String
                        ' The environment label for the mail subject comes from the ConfigLocation
                        ' app setting, lowercased for matching. If the setting is absent, ToLower
                        ' throws and the outer handler rethrows it.
                        strConfig = ConfigurationManager.AppSettings("ConfigLocation").ToLower()
                        If strConfig = "prod.remotinghost" Then
                            strMail = "Rennotor.com - Bundling Issue (PROD)"
                        ElseIf strConfig = "test.remotinghost" Then
                            strMail = "Rennotor.com - Bundling Issue (UAT)"
                        ElseIf strConfig = "dev.remotinghost" Then
                            strMail = "Rennotor.com - Bundling Issue (DEV)"
                        ElseIf strConfig = "localhost.remotinghost" Then
                            strMail = "Rennotor.com - Bundling Issue (DEV)"
                        Else
                            ' Unrecognised environments use the raw setting value in the subject.
                            strMail = "Rennotor.com - Bundling Issue (" & ConfigurationManager.AppSettings("ConfigLocation").ToString & ")"
                        End If
                        ' Comma-separated recipient list passed as one string to SendEMail.
                        strSupportMail = "support-list@mail.example" & ", " & _
                                        "person.one@mail.example, " & _
                                        "person.two@mail.example, " & _
                                        "person.three@mail.example"
                        ' The body names the missing plan ID, the bundle ID, the affiliate ID and
                        ' the tracking ID, so the failing combination can be found.
                        Me.SendEMail("support@mail.example", strSupportMail, strMail, "Service Plan (" & objService & ") does not exist in Bundle (" & Item.OfferID & ") for Affiliate (" & pintAffiliateID & ") with TrackingID (" & pintTrackingID.ToString() & ").", False)
                        ' Stops at the first missing plan, so each bad bundle sends at most one
                        ' mail.
                        Exit For
                    End If
                Next
                ' A bundle is built only when every member was found and there is at least one
                ' member. An empty member list is silently skipped.
                If Not blnReturn And dctBundlesPlans.Count > 0 Then
                    'adds name and description to bundle
                    If Not (_dctCatalogContent Is Nothing) Then
                        ' TryGetValue sets strOffer to Nothing on a miss. If the dictionary is
                        ' Nothing, strOffer keeps the previous bundle's value, or the empty string
                        ' for the first bundle.
                        _dctCatalogContent.TryGetValue(Item.OfferID, strOffer)
                    End If
                    'adds marketing info short and long descriptions to bundle object
                    If Not (_dctCatalogContentDetail Is Nothing) Then
                        ' strOfferDetail follows the same rule, and it is also the variable reused
                        ' by the plan pass below.
                        _dctCatalogContentDetail.TryGetValue(Item.OfferID, strOfferDetail)
                    End If
                    ' BuildBundle receives the bundle offer, its resolved plans, and the name and
                    ' detail text looked up by the bundle's OfferID.
                    objOfferBundle = BuildBundle(Item, dctBundlesPlans, strOffer, strOfferDetail)
                    'adds bundle object and offerids to dictionary object
                    dctBundle.Add(Item.OfferID, objOfferBundle)
                End If
            Next
            ' Second scan over the raw input to find the a la carte offers that the first loop
            ' excluded. If an ID appears more than once, the last match wins.
            For Each objOfferType In pobjMSOOfferList
                If (objOfferType.OfferID = TryCast(HttpContext.Current.Application("VideoAlaCartePlanID"), String)) Then
                    objVideoAlaCarte = objOfferType
                ElseIf (objOfferType.OfferID = TryCast(HttpContext.Current.Application("DataAlaCartePlanID"), String)) Then
                    objDataAlaCarte = objOfferType
                End If
            Next
            'loops through selectiontypes to find choiceids to merge with objService dataelement for additional feature information
            For Each objService As DraviVio.CommonEntities.Library.ServicePlan In dctServicePlan.Values
                'adds short and long description to default plan object
                If Not (_dctCatalogContentDetail Is Nothing) Then
                    ' The lookup is keyed by plan ID. A miss sets MarketingDetail to Nothing.
                    _dctCatalogContentDetail.TryGetValue(objService.ID, strOfferDetail)
                    objService.MarketingDetail = strOfferDetail
                End If

                Dim ftr As Feature
                ' Video plans take prices from the video a la carte offer, and Data plans from
                ' the data a la carte offer. Other categories are left as built.
                Select Case objService.Category
                    ' Video plans take prices only from the video a la carte offer. If that offer
                    ' or its customizations are absent, prices stay as BuildServicePlan set them.
                    Case GWYCategory.Video 'video alacarte
                        If Not objVideoAlaCarte Is Nothing AndAlso Not objVideoAlaCarte.Customization Is Nothing Then
                            For Each tmpCustomization As RalmeTec.WSG2B.CustomizationType In objVideoAlaCarte.Customization
                                ' Only the first entry of each customization's Items is checked,
                                ' and it is used only when it is exactly a SelectionType.
                                objChoiceID = tmpCustomization.Items(0)
                                If objChoiceID.GetType.FullName = GetType(RalmeTec.WSG2B.SelectionType).FullName Then
                                    objChoiceType = TryCast(objChoiceID, RalmeTec.WSG2B.SelectionType)
                                    For Each tmpChoice As RalmeTec.WSG2B.ChoiceType In objChoiceType.Choice
                                        ' Plan feature keys are choice IDs prefixed with "99"; for
                                        ' example, choice "123" matches feature "99123". Only
                                        ' Required features change, and both Price and ListPrice
                                        ' become the choice's price value.
                                        If objService.Features.ContainsKey("99" & tmpChoice.ChoiceID) Then
                                            ftr = objService.Features("99" & tmpChoice.ChoiceID)
                                            If ftr.FeatureType = DraviVio.CommonEntities.Library.Enumerations.GWYFeatureType.Required Then
                                                ftr.Price = tmpChoice.Price.Value
                                                ftr.ListPrice = tmpChoice.Price.Value
                                            End If
                                        End If
                                    Next
                                End If
                            Next
                        End If
                    ' Data plans use the data a la carte offer under the same matching and pricing
                    ' rules as the video branch.
                    Case GWYCategory.Data 'data alacarte
                        If Not objDataAlaCarte Is Nothing AndAlso Not objDataAlaCarte.Customization Is Nothing Then
                            For Each tmpCustomization As RalmeTec.WSG2B.CustomizationType In objDataAlaCarte.Customization
                                objChoiceID = tmpCustomization.Items(0)
                                If objChoiceID.GetType.FullName = GetType(RalmeTec.WSG2B.SelectionType).FullName Then
                                    objChoiceType = TryCast(objChoiceID, RalmeTec.WSG2B.SelectionType)
                                    For Each tmpChoice As RalmeTec.WSG2B.ChoiceType In objChoiceType.Choice
                                        If objService.Features.ContainsKey("99" & tmpChoice.ChoiceID) Then
                                            ftr = objService.Features("99" & tmpChoice.ChoiceID)
                                            If ftr.FeatureType = DraviVio.CommonEntities.Library.Enumerations.GWYFeatureType.Required Then
                                                ftr.Price = tmpChoice.Price.Value
                                                ftr.ListPrice = tmpChoice.Price.Value
                                            End If
                                        End If
                                    Next
                                End If
                            Next
                        End If
                End Select

            Next
            ' The catalog holds only the bundles that resolved fully, plus every plain plan,
            ' whether or not a bundle uses it.
            objProductCatalog = New DraviVio.CommonEntities.Library.ProductCatalog(dctBundle, dctServicePlan)
            Return objProductCatalog

        Catch ex As Exception

            ' The new exception's message is prefixed with this method's name.
            Throw New Exception(System.Reflection.MethodBase.GetCurrentMethod().Name + " " + ex.Message)

        End Try

    End Function

    ''' <summary>
    ''' Copies each service offer field by field into the library's OfferType, sending nested values
    ''' through the Convert helpers. A Nothing input returns an empty list. Nested arrays are
    ''' rebuilt only when the source array is not Nothing; otherwise they keep the new object's
    ''' default.
    ''' </summary>
    Private Function BuildItems(ByVal pobjItems() As RalmeTec.WSG2B.OfferType) As List(Of DraviVio.CommonEntities.Library.EntityWELRAVIOServices.OfferType)
        Dim lstOfferType As List(Of DraviVio.CommonEntities.Library.EntityWELRAVIOServices.OfferType) = New List(Of DraviVio.CommonEntities.Library.EntityWELRAVIOServices.OfferType)
        Dim objOfferType As DraviVio.CommonEntities.Library.EntityWELRAVIOServices.OfferType = Nothing

        If Not pobjItems Is Nothing Then
            For Each objOffer As RalmeTec.WSG2B.OfferType In pobjItems
                objOfferType = New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.OfferType()
                objOfferType.Contract = Me.ConvertContract(objOffer.Contract)
                If Not objOffer.Customization Is Nothing Then
                    ' ReDim to Length - 1 gives the same length as the source. An empty source
                    ' gives a zero-length array, and the loop runs zero times.
                    ReDim objOfferType.Customization(objOffer.Customization.Length - 1)
                    For intCount As Integer = 0 To objOfferType.Customization.Length - 1
                        objOfferType.Customization(intCount) = Me.ConvertCustomization(objOffer.Customization(intCount))
                    Next
                End If

                objOfferType.DepositPrice = Me.ConvertPriceType(objOffer.DepositPrice)
                objOfferType.Disclaimer = objOffer.Disclaimer
                objOfferType.HardwarePrice = Me.ConvertPriceType(objOffer.HardwarePrice)
                If Not objOffer.IncludedItems Is Nothing Then
                    ReDim objOfferType.IncludedItems(objOffer.IncludedItems.Length - 1)
                    For intCount As Integer = 0 To objOfferType.IncludedItems.Length - 1
                        objOfferType.IncludedItems(intCount) = Me.ConvertIncludedItem(objOffer.IncludedItems(intCount))
                    Next
                End If

                objOfferType.InstallPrice = Me.ConvertPriceType(objOffer.InstallPrice)
                objOfferType.LongName = objOffer.LongName
                ' Unlike BuildProductCatalog, this passes MarketingInfo to ConvertMarketingInfo
                ' without checking it for Nothing first.
                objOfferType.MarketingInfo = Me.ConvertMarketingInfo(objOffer.MarketingInfo)
                objOfferType.MediumName = objOffer.MediumName
                objOfferType.MovesOffer = objOffer.MovesOffer
                objOfferType.MovesOfferSpecified = objOffer.MovesOfferSpecified
                objOfferType.OfferID = objOffer.OfferID
                objOfferType.Price = Me.ConvertPriceType(objOffer.Price)
                If Not objOffer.Promotion Is Nothing Then
                    ReDim objOfferType.Promotion(objOffer.Promotion.Length - 1)
                    For intCount As Integer = 0 To objOfferType.Promotion.Length - 1
                        objOfferType.Promotion(intCount) = Me.ConvertPromotion(objOffer.Promotion(intCount))
                    Next
                End If

                If Not objOffer.QualifiedHardware Is Nothing Then
                    ReDim objOfferType.QualifiedHardware(objOffer.QualifiedHardware.Length - 1)
                    For intCount As Integer = 0 To objOfferType.QualifiedHardware.Length - 1
                        objOfferType.QualifiedHardware(intCount) = Me.ConvertHWType(objOffer.QualifiedHardware(intCount))
                    Next
                End If

                objOfferType.ShortName = objOffer.ShortName
                objOfferType.TechSupport = objOffer.TechSupport
                objOfferType.TermsAndConditions = objOffer.TermsAndConditions
                objOfferType.Version = objOffer.Version
                lstOfferType.Add(objOfferType)
            Next
        End If

        Return lstOfferType
    End Function

    ''' <summary>
    ''' Maps service discounts to DiscountTypeQueryOffers. Amount, description and ID are copied
    ''' directly; frequency, offer type and requirements go through converters. A Nothing input
    ''' returns an empty list.
    ''' </summary>
    Private Function BuildDiscount(ByVal pobjDiscount() As RalmeTec.WSG2B.DiscountType) As List(Of DraviVio.CommonEntities.Library.EntityWELRAVIOServices.DiscountTypeQueryOffers)
        Dim lstDiscount As List(Of DraviVio.CommonEntities.Library.EntityWELRAVIOServices.DiscountTypeQueryOffers) = New List(Of DraviVio.CommonEntities.Library.EntityWELRAVIOServices.DiscountTypeQueryOffers)
        Dim objNewDiscount As DraviVio.CommonEntities.Library.EntityWELRAVIOServices.DiscountTypeQueryOffers = Nothing

        If Not pobjDiscount Is Nothing Then
            For Each objDiscountType As RalmeTec.WSG2B.DiscountType In pobjDiscount
                objNewDiscount = New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.DiscountTypeQueryOffers()
                objNewDiscount.Amount = objDiscountType.Amount
                objNewDiscount.Description = objDiscountType.Description
                objNewDiscount.DiscountID = objDiscountType.DiscountID
                objNewDiscount.Frequency = Me.ConvertPriceFrequencyEnum(objDiscountType.Frequency)
                objNewDiscount.OfferType = Me.ConvertOfferType(objDiscountType.OfferType)
                objNewDiscount.Requires = Me.ConvertRequires(objDiscountType.Requires)
                lstDiscount.Add(objNewDiscount)
            Next
        End If

        Return lstDiscount
    End Function

#End Region

End Class
