' Provides helper members of the provider manager: it turns offer customizations into features,
' reads UI rule strings held in application state, queries content rows, maps error codes to
' friendly messages, parses rule XML nodes and logs submitted orders through stored procedures.
' Errors are handled in three ways. The UI-rule getters and FormatWELRAVIOCommonResponse fill the
' result's exception fields and add a friendly message from GetFriendlyMessage; the content query
' and XML loaders rethrow with the method name prefixed; SendEMail and LogOrder let nothing
' escape. The order log writes each parent row first and passes its new ID down to the child rows.
Imports System.Collections.Generic
Imports System.Linq
Imports DraviVio.CommonEntities.Library
Imports System.Web
Imports RalmeTec.WSG2B
Imports System.Xml
Imports System.Web.Hosting
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Reflection
Imports ErrorMappingProvider

Partial Public Class ProviderManager
    Inherits DraviVio.CommonEntities.Library.IRalmeTec

#Region "Private properties"


#End Region

    ''' <summary>
    ''' Builds two dictionaries from one offer in a single pass: features keyed by feature ID are
    ''' returned, and converted customizations go out through the ByRef argument. The two lists are
    ''' filled independently, so a customization for which BuildFeature returns Nothing can still
    ''' appear in the ByRef list, and the reverse.
    ''' </summary>
    Private Function ConvertWELRAVIOCustomizationsToFeatures(ByRef pobjSvcPlanCustomizationList As Dictionary(Of String, EntityWELRAVIOServices.CustomizationTypeQueryOffers), pobjOffer As OfferType, penumCategory As Enumerations.GWYCategory) As Dictionary(Of String, Feature)
        Dim objCustomization As EntityWELRAVIOServices.CustomizationTypeQueryOffers = Nothing
        Dim objFeature As Feature = Nothing
        Dim objFeatureList As New Dictionary(Of String, Feature)

        objFeatureList = New Dictionary(Of String, Feature)
        ' The caller's dictionary is always replaced, so whatever it held before is dropped even
        ' when the offer has no customizations.
        pobjSvcPlanCustomizationList = New Dictionary(Of String, EntityWELRAVIOServices.CustomizationTypeQueryOffers)

        If Not pobjOffer.Customization Is Nothing Then
            pobjSvcPlanCustomizationList = New Dictionary(Of String, EntityWELRAVIOServices.CustomizationTypeQueryOffers)
            For Each customization As CustomizationType In pobjOffer.Customization
                objFeature = BuildFeature(customization, penumCategory)

                If Not objFeature Is Nothing Then
                    ' Only the customization whose ID equals _strnumOfComputersID has its prices
                    ' overridden, with _decnumOfComputersPrice as both price and list price,
                    ' billed monthly.
                    If customization.CustomizationID = _strnumOfComputersID Then
                        objFeature.Price = _decnumOfComputersPrice
                        objFeature.ListPrice = _decnumOfComputersPrice
                        objFeature.PriceFrequency = Enumerations.PriceFrequency.Monthly
                    End If
                    ' Dictionary.Add throws on a repeated feature ID, which ends the whole
                    ' conversion.
                    objFeatureList.Add(objFeature.ID, objFeature)
                End If

                objCustomization = ConvertCustomization(customization)

                If Not objCustomization Is Nothing Then
                    ' The key joins ID and name with no separator, so ID 5 with name "Color" gives
                    ' "5Color"; a repeated key throws on Add.
                    pobjSvcPlanCustomizationList.Add(objCustomization.CustomizationID.ToString() + objCustomization.Name, objCustomization)
                End If
            Next
        End If

        Return objFeatureList
    End Function

    ''' <summary>
    ''' Marks the response as failed with the provider's text and a mapped friendly message. If the
    ''' mapping lookup itself throws, that exception's message and stack trace take the place of
    ''' pstrText.
    ''' </summary>
    Private Shared Sub FormatWELRAVIOCommonResponse(pobjResponse As DraviVio.CommonEntities.Library.ProviderResults, pstrCode As String, pstrText As String)
        Dim objErrorMapping As New ErrorMappingProvider.ProviderManager
        Try

            pobjResponse.DraviVio_Friendly_Messages = GetFriendlyMessage(pstrCode, pstrText)
            pobjResponse.Exception = True
            pobjResponse.ExceptionMessage = pstrText
        Catch ex As Exception
            pobjResponse.Exception = True
            pobjResponse.ExceptionMessage = ex.Message
            pobjResponse.ExceptionStackTrace = ex.StackTrace

        End Try
    End Sub

    ''' <summary>
    ''' The SMTP server name is read from application state, so this needs a live HttpContext; when
    ''' there is none, the exception is caught and no mail is sent. Any send failure is also
    ''' absorbed silently.
    ''' </summary>
    Private Sub SendEMail(FromMailID As String, ToMailID As String, Subject As String, Body As String, Optional isHTML As Boolean = False)

        Try
            'Server Config
            Dim server As String = CStr(HttpContext.Current.Application("SMTP_SERVER"))
            ' Both the client and the message are disposed by the nested Using blocks, even when
            ' Send throws.
            Using smtp As New Net.Mail.SmtpClient(server)

            'Setup your message
            Using email As New Net.Mail.MailMessage(FromMailID, ToMailID)
            With email
                .Subject = Subject
                .Body = Body
            End With

            email.IsBodyHtml = isHTML

            'Send
            smtp.Send(email)
            End Using
            End Using

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Passes both the code and the original text to the error-mapping provider and returns its
    ''' result unchanged, so the caller gets whatever string the mapping produces for that pair.
    ''' </summary>
    Private Shared Function GetFriendlyMessage(pstrCode As String, pstrText As String) As String
        Dim strFriendlyMessage As String = String.Empty
        Dim objErrorMapping As New ErrorMappingProvider.ProviderManager()
        ' Mappings are looked up under the RALMETEC key, with both the code and the original text
        ' passed along.
        strFriendlyMessage = objErrorMapping.GetErrorMessageList("RALMETEC", pstrCode, pstrText)
        Return strFriendlyMessage
    End Function

    ''' <summary>
    ''' Compares the offer's exact runtime type name, ignoring case, so a class derived from
    ''' VideoOfferType, DataOfferType or VoiceOfferType does not match and falls through to Other.
    ''' </summary>
    Private Shared Function GetCategoryFromOfferName(pobjOffer As OfferType) As Enumerations.GWYCategory

        If [String].Compare(pobjOffer.[GetType]().FullName, GetType(VideoOfferType).FullName, True) = 0 Then
            Return Enumerations.GWYCategory.Video
        End If

        If [String].Compare(pobjOffer.[GetType]().FullName, GetType(DataOfferType).FullName, True) = 0 Then
            Return Enumerations.GWYCategory.Data
        End If

        If [String].Compare(pobjOffer.[GetType]().FullName, GetType(VoiceOfferType).FullName, True) = 0 Then
            Return Enumerations.GWYCategory.Voice
        End If

        Return Enumerations.GWYCategory.Other
    End Function

    ''' <summary>
    ''' Returns the raw string cached under CHOOSEOPTIONS in application state; it never returns
    ''' Nothing as a result object.
    ''' </summary>
    Public Overrides Function GetChooseOptionsXml() As DraviVio.CommonEntities.Library.IProviderResults
        Dim objData As New EntityWELRAVIOServices.EntityUIRules
        Try
            ' TryCast gives Nothing when the entry is missing or not a string, and that is not
            ' treated as an error. An exception mainly arises when there is no current
            ' HttpContext.
            objData.Data = TryCast(HttpContext.Current.Application("CHOOSEOPTIONS"), String)
            Return objData
        Catch ex As Exception
            objData.Exception = True
            objData.ExceptionMessage = ex.Message
            objData.ExceptionStackTrace = ex.StackTrace
            ' Each UI-rule getter passes its own exception code so the friendly message can be
            ' told apart per screen.
            objData.DraviVio_Friendly_Messages = ProviderManager.GetFriendlyMessage(Constant.EXCEPTION_CHOOSEOPTIONS_CODE, ex.Message)
            Return objData
        End Try

    End Function

    ''' <summary>
    ''' Same pattern as GetChooseOptionsXml, reading the BUILDYOUROWN entry and reporting failures
    ''' under the build-your-own code.
    ''' </summary>
    Public Overrides Function GetBuildYourOwnXml() As DraviVio.CommonEntities.Library.IProviderResults
        Dim objData As New EntityWELRAVIOServices.EntityUIRules
        Try
            objData.Data = TryCast(HttpContext.Current.Application("BUILDYOUROWN"), [String])
            Return objData
        Catch ex As Exception
            objData.Exception = True
            objData.ExceptionMessage = ex.Message
            objData.ExceptionStackTrace = ex.StackTrace
            objData.DraviVio_Friendly_Messages = ProviderManager.GetFriendlyMessage(Constant.EXCEPTION_BUILDYOUROWN_CODE, ex.Message)
            Return objData
        End Try
    End Function

    ''' <summary>
    ''' Same pattern again for the SHOWPRICELIST entry, with the show-price exception code.
    ''' </summary>
    Public Overrides Function GetShowPriceList() As DraviVio.CommonEntities.Library.IProviderResults
        Dim objData As New EntityWELRAVIOServices.EntityUIRules
        Try
            objData.Data = TryCast(HttpContext.Current.Application("SHOWPRICELIST"), [String])
            Return objData
        Catch ex As Exception
            objData.Exception = True
            objData.ExceptionMessage = ex.Message
            objData.ExceptionStackTrace = ex.StackTrace
            objData.DraviVio_Friendly_Messages = ProviderManager.GetFriendlyMessage(Constant.EXCEPTION_SHOWPRICE_CODE, ex.Message)
            Return objData
        End Try
    End Function

    ''' <summary>
    ''' Runs CONTENT.GetMultipleContent with the whole parameter string as one argument and returns
    ''' only the first result table, or Nothing when the procedure returns no tables.
    ''' </summary>
    Public Function GetMultipleContent(contentparams As [String]) As DataTable
        Dim contentCmd As System.Data.Common.DbCommand = Nothing
        Try
            ' The database is resolved by connection-string name from configuration on each call.
            Dim contentDb As Database = DatabaseFactory.CreateDatabase("Rennotor.Website.WS.CommerceEngineConnectionString")
            contentCmd = contentDb.GetStoredProcCommand("CONTENT.GetMultipleContent")
            contentDb.AddInParameter(contentCmd, "@ContentParams", DbType.[String], contentparams)
            Dim ds As DataSet = contentDb.ExecuteDataSet(contentCmd)
            ds.DataSetName = "CONTENT"
            If ds.Tables.Count <> 0 Then
                Return ds.Tables(0)
            End If
            Return Nothing
        Catch ex As Exception
            ' Any failure is rethrown as a plain Exception whose message starts with this method's
            ' name, e.g. "GetMultipleContent Timeout expired".
            Throw New Exception(MethodBase.GetCurrentMethod().Name + " " & ex.Message)
        Finally
            ' The command is disposed on every path, including the rethrow.
            If Not contentCmd Is Nothing Then
                contentCmd.Dispose()
            End If
        End Try
    End Function

#Region "Type Conversion Methods"

    ''' <summary>
    ''' Null-safe ToString with an empty-string default; a non-null object always uses its own
    ''' ToString.
    ''' </summary>
    Private Function DefaultString(pobj As Object) As String
        Return DefaultString(pobj, [String].Empty)
    End Function

    Private Function DefaultString(pobj As Object, psDefault As String) As String
        If pobj Is Nothing Then
            Return psDefault
        Else
            Return pobj.ToString()
        End If
    End Function

    ''' <summary>
    ''' Only Nothing maps to False. DBNull.Value is not Nothing and reaches CBool, which throws
    ''' InvalidCastException. A string such as "True" converts, and "abc" throws.
    ''' </summary>
    Private Function DefaultBool(pobj As Object) As Boolean
        If pobj IsNot Nothing Then
            Return CBool(pobj)
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Only Nothing maps to 0. Other values go through CInt, which rounds halves to even, so 2.5
    ''' gives 2 and 3.5 gives 4; non-numeric strings and DBNull throw.
    ''' </summary>
    Private Function DefaultInt(pobj As Object) As Integer
        If pobj IsNot Nothing Then
            Return CInt(pobj)
        Else
            Return 0
        End If
    End Function

#End Region

#Region "OBO related methods"
    ''' <summary>
    ''' Reads one conflict rule: the node's FeatureID child is the parent feature, and every
    ''' ConflictFeatures/FeatureID beneath it becomes a conflicting feature.
    ''' </summary>
    Private Function LoadConflictFeature(node As XmlNode) As Rules.ConflictFeatureRule
        Dim conflictingFeatures As New List(Of [String])()
        Try
            ' Parent Feature ID
            Dim nodeFetureParent As [String] = node("FeatureID").InnerText
            ' Conflict Features ID
            Dim nodeFetureConflicts As XmlNodeList = node.SelectNodes("./ConflictFeatures/FeatureID")

            ' A missing FeatureID child makes the indexer return Nothing, and reading InnerText
            ' then throws before any rule is created.
            Dim conflictRule As New Rules.ConflictFeatureRule(nodeFetureParent)
            ' The XPath is relative to this node, so only this rule's conflicts are read, in
            ' document order; an empty ConflictFeatures list yields a rule with no conflicts.
            For Each item As XmlNode In nodeFetureConflicts
                conflictRule.AddToConflictingFeatures(item.InnerText)
            Next

            Return conflictRule
        Catch ex As Exception
            Throw New Exception(MethodBase.GetCurrentMethod().Name + " " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Expects ServiceID, Category and Priority child elements on the node. If any one is missing,
    ''' or Priority is not an integer, the method throws.
    ''' </summary>
    Private Function LoadServicePlanPriorities(node As XmlNode) As Rules.ServicePlanPriority
        Try
            Dim strServiceID As [String] = node("ServiceID").InnerText
            ' The category text is mapped to the enumeration by GetCategory.
            Dim enmCategory As Enumerations.GWYCategory = GetCategory(node("Category").InnerText)
            ' Convert.ToInt32 throws on text such as "high" or on a value outside the Int32 range;
            ' both are rethrown below with the method name.
            Dim intPriority As Integer = Convert.ToInt32(node("Priority").InnerText)

            Return New Rules.ServicePlanPriority(strServiceID, enmCategory, intPriority)
        Catch ex As Exception
            Throw New Exception(MethodBase.GetCurrentMethod().Name + " " & ex.Message)
        End Try
    End Function


#End Region
    'Temp Logging (on WELRAVIO DB)
    Private Sub LogOrder(obj As IProviderParameters)
        ' Writes the order as a tree of rows: address, order, offer orders, customizations, then
        ' items. Each stored procedure returns the new row's ID in the first cell of its first
        ' table, and that ID is passed to its children.
        Try
            Dim ds As DataSet
            Dim addressTableID, orderTableID, offerOrderTableID, customizationTableID As Integer
            addressTableID = 0
            orderTableID = 0
            Dim offerorderlist() As OfferOrderType = Nothing
            Dim customizationtemp() As CustomizationOrderType = Nothing

            'convert WELRAVIO calls to local parameters
            Dim obj_param As EntityWELRAVIOServices.WELRAVIOSubmitOrderRequest
            ' Any request that is not a WELRAVIOSubmitOrderRequest becomes Nothing and nothing is
            ' logged.
            obj_param = TryCast(obj, EntityWELRAVIOServices.WELRAVIOSubmitOrderRequest)

            ' Only a WELRAVIOSubmitOrderRequest is logged; any other parameter type skips all
            ' writes.
            If Not obj_param Is Nothing Then

                'create address entry, if passed
                If Not obj_param.ShippingAddress Is Nothing Then
                    CMD = DB.GetStoredProcCommand("ORDER.CREATE_ADDRESS")
                    DB.AddInParameter(CMD, "@ADDRESS1", DbType.String, obj_param.ShippingAddress.Street1)
                    DB.AddInParameter(CMD, "@ADDRESS2", DbType.String, obj_param.ShippingAddress.Street2)
                    DB.AddInParameter(CMD, "@CITY", DbType.String, obj_param.ShippingAddress.City)
                    DB.AddInParameter(CMD, "@STATE", DbType.String, obj_param.ShippingAddress.State)
                    DB.AddInParameter(CMD, "@ZIP", DbType.String, obj_param.ShippingAddress.Zip)
                    DB.AddInParameter(CMD, "@ZIP4", DbType.String, obj_param.ShippingAddress.Zip4)
                    ds = DB.ExecuteDataSet(CMD)
                    ' When no shipping address is given, addressTableID stays 0, and that value is
                    ' passed to the order row.
                    addressTableID = CType(ds.Tables(0).Rows(0).Item(0), Integer)
                End If

                'create order entry
                CMD = DB.GetStoredProcCommand("ORDER.CREATE_ORDER")
                DB.AddInParameter(CMD, "@ADDRESS_TABLE_ID", DbType.Int32, addressTableID)
                DB.AddInParameter(CMD, "@FIRSTNAME", DbType.String, obj_param.FirstName)
                DB.AddInParameter(CMD, "@LASTNAME", DbType.String, obj_param.LastName)
                DB.AddInParameter(CMD, "@SERVICEADDRESSPHONE", DbType.String, obj_param.ServiceAddressPhone)
                DB.AddInParameter(CMD, "@CONTACTPHONE", DbType.String, obj_param.ContactPhone)
                DB.AddInParameter(CMD, "@EMAIL", DbType.String, obj_param.Email)
                DB.AddInParameter(CMD, "@CONTACTINSTRUCTIONS", DbType.String, obj_param.ContactInstructions)
                DB.AddInParameter(CMD, "@ADDITIONALINFO", DbType.String, obj_param.AdditionalInfo)
                DB.AddInParameter(CMD, "@TRACKINGID", DbType.Int32, obj_param.TrackingID)
                DB.AddInParameter(CMD, "@MSOID", DbType.Int32, obj_param.MSOID)
                DB.AddInParameter(CMD, "@ADDRESSID", DbType.Int32, obj_param.AddressID)
                DB.AddInParameter(CMD, "@RESEND", DbType.Int32, obj_param.Resend)
                ds = DB.ExecuteDataSet(CMD)
                ' This ID links every offer order row below to the order just created.
                orderTableID = CType(ds.Tables(0).Rows(0).Item(0), Integer)

                'create offer entries
                If Not obj_param.OfferOrder Is Nothing Then
                    'Create the Array of OfferOrders
                    ReDim offerorderlist(obj_param.OfferOrder.Count - 1)
                    Dim counter1 As Integer = 0
                    For Each obj_offer As EntityWELRAVIOServices.OfferOrderTypeWELRAVIOOrder In obj_param.OfferOrder
                        ' Each offer order gets its own command, parented to orderTableID.
                        CMD = DB.GetStoredProcCommand("ORDER.CREATE_OFFERORDER")
                        DB.AddInParameter(CMD, "@ORDER_TABLE_ID", DbType.Int32, orderTableID)
                        DB.AddInParameter(CMD, "@OFFERID", DbType.String, obj_offer.OfferID)
                        DB.AddInParameter(CMD, "@VERSION", DbType.Double, obj_offer.Version)
                        DB.AddInParameter(CMD, "@AFFILIATEORDERID", DbType.String, obj_offer.AffiliateOrderID)
                        DB.AddInParameter(CMD, "@AFFILIATELINEID", DbType.String, obj_offer.AffiliateLineID)
                        DB.AddInParameter(CMD, "@AFFILIATEINSTALL", DbType.Boolean, obj_offer.AffiliateInstall)
                        ds = DB.ExecuteDataSet(CMD)
                        ' offerOrderTableID is overwritten for each offer, so each customization
                        ' is tied to the offer being iterated.
                        offerOrderTableID = CType(ds.Tables(0).Rows(0).Item(0), Integer)

                        'create customization entries
                        If Not obj_offer.Customization Is Nothing Then
                            ' Customizations are written one row each, with their items under the
                            ' returned customizationTableID.
                            ReDim customizationtemp(obj_offer.Customization.Count - 1)
                            Dim counter2 As Integer = 0
                            For Each obj_cust As EntityWELRAVIOServices.CustomizationTypeOrder In obj_offer.Customization
                                CMD = DB.GetStoredProcCommand("ORDER.CREATE_CUSTOMIZATION")
                                DB.AddInParameter(CMD, "@OFFERORDER_TABLE_ID", DbType.Int32, offerOrderTableID)
                                DB.AddInParameter(CMD, "@CUSTOMIZATIONID", DbType.String, obj_cust.CustomizationID)
                                ds = DB.ExecuteDataSet(CMD)
                                customizationTableID = CType(ds.Tables(0).Rows(0).Item(0), Integer)

                                'build the array of items (in which both text selections and customer input item will be handled)
                                If Not obj_cust.Items Is Nothing Then
                                    Dim counter3 As Integer = 0
                                    ' Items are read by position through counter2, which advances
                                    ' once per customization, so this is the same element as
                                    ' obj_cust.
                                    Dim temp_obj As Object = obj_offer.Customization(counter2).Items
                                    Dim obj_string As String = String.Empty

                                    ' The runtime type of Items decides how rows are written: an
                                    ' Integer or String goes in directly as one choice ID, a
                                    ' selection writes one row per ChoiceIDs entry, and an
                                    ' input-text object writes its TextID.
                                    If temp_obj.[GetType]().FullName = GetType(Integer).FullName OrElse temp_obj.[GetType]().FullName = GetType([String]).FullName Then
                                        'entering customerinput or free text selection for a given Customization
                                        CMD = DB.GetStoredProcCommand("ORDER.CREATE_ITEM")
                                        DB.AddInParameter(CMD, "@CUSTOMIZATION_TABLE_ID", DbType.Int32, customizationTableID)
                                        DB.AddInParameter(CMD, "@CHOICEID", DbType.[String], temp_obj)
                                        ds = DB.ExecuteDataSet(CMD)
                                    ElseIf temp_obj.[GetType]().FullName = GetType(EntityWELRAVIOServices.SelectionTypeOrder).FullName Then
                                        'entering selection for a given Customization
                                        Dim selectionItem As EntityWELRAVIOServices.SelectionTypeOrder = TryCast(temp_obj, EntityWELRAVIOServices.SelectionTypeOrder)
                                        ' A selection with three choice IDs produces three item
                                        ' rows under the same customization row.
                                        For Each choice As String In selectionItem.ChoiceIDs
                                            CMD = DB.GetStoredProcCommand("ORDER.CREATE_ITEM")
                                            DB.AddInParameter(CMD, "@CUSTOMIZATION_TABLE_ID", DbType.Int32, customizationTableID)
                                            DB.AddInParameter(CMD, "@CHOICEID", DbType.[String], choice)
                                            ds = DB.ExecuteDataSet(CMD)
                                        Next
                                    ElseIf temp_obj.[GetType]().FullName = GetType(EntityWELRAVIOServices.InputTextTypeOrder).FullName Then
                                        'entering customer input text (which is in text box)
                                        Dim inputText As EntityWELRAVIOServices.InputTextTypeOrder = TryCast(temp_obj, EntityWELRAVIOServices.InputTextTypeOrder)
                                        ' TryCast cannot fail here because the type name was just
                                        ' matched, but a Nothing result would simply write no row.
                                        If Not inputText Is Nothing Then
                                            CMD = DB.GetStoredProcCommand("ORDER.CREATE_ITEM")
                                            DB.AddInParameter(CMD, "@CUSTOMIZATION_TABLE_ID", DbType.Int32, customizationTableID)
                                            DB.AddInParameter(CMD, "@CHOICEID", DbType.[String], inputText.TextID)
                                            ds = DB.ExecuteDataSet(CMD)
                                        End If
                                    Else
                                        ' Any other item type throws. The outer Catch stops the
                                        ' rest of the logging, while rows already written remain.
                                        Throw New Exception(MethodBase.GetCurrentMethod().Name + " Item Collection in not of a valid type.")
                                    End If

                                    counter3 += 1
                                End If

                                counter2 += 1
                            Next
                        End If
                        counter1 += 1
                    Next
                End If
            End If
        Catch ex As Exception
            ' Every exception from the logging steps is caught here, so a logging failure never
            ' reaches the caller.
            ex.ToString()
        End Try
    End Sub

 End Class
