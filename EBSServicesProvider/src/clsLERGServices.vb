' Calls the telephony LERG lookup for an NPA and NXX pair, then copies the reply into the
' program's own GetLerg6ByNpaNxxResponseMessage and LergItem types, with integration logging.
' GetLERG reads the log-only flag from the logging table, fills the request and the instance's
' shared header with a new TranId, reloads endpoint references, sets the proxy address and calls
' the blocking operation. Outcome logging, and the catch that logs and swallows errors, follow the
' same pattern as the CLU lookups.
Imports EBSServicesProvider.WS_Telephony

Public Class clsLERGServices

#Region "Private Vars"

    Private refAllExternalWebservices As AllExternalWebserviceReferences    
    ''' <summary>
    ''' Shared across calls on this instance; GetLERG overwrites its fields before each request.
    ''' </summary>
    Private objLERGHeaderInfoValue As New WS_Telephony.RennotorHeaderInfo

#End Region

#Region "Methods"

    ''' <summary>
    ''' Returns a GetLerg6ByNpaNxxResponseMessage whose LergItems are filled only when the service
    ''' returned a Result and at least one item.
    ''' </summary>
    Public Function GetLERG(ObjGetLerg As GetLerg6ByNpaNxxRequestMessage, ByVal dtTransactionIDforLogging As DataTable, ByVal enDataSourceOverrideType As DraviVio.CommonEntities.Library.datasourceOverrideType) As GetLerg6ByNpaNxxResponseMessage

        Dim GetLERGResponse As New GetLerg6ByNpaNxxResponseMessage
        Dim objLERGService As WS_Telephony.LergServicePort = New WS_Telephony.LergServicePort()

        Dim objGetLergRequest = New WS_Telephony.GetLerg6ByNpaNxxRequest()
        Dim objGetLergResponse = New WS_Telephony.GetLerg6ByNpaNxxResponse()

        ' Row 0 is read outside the Try, so an empty logging table throws to the caller without
        ' any log entry.
        Dim strTransactionID As String = dtTransactionIDforLogging.Rows(0)(LOG_COLUMN_NAME_TRANSACTIONID).ToString()
        Dim intLoggingID As Integer = CInt(dtTransactionIDforLogging.Rows(0)(LOG_COLUMN_NAME_LOGGINGID).ToString())
        Dim blnLogOnly As Boolean = Boolean.Parse(dtTransactionIDforLogging.Rows(0)(LOG_COLUMN_NAME_LOGONLY).ToString())
        Dim objLERGServiceResult As DraviVio.CommonEntities.Library.WSResult = Nothing

        Dim errorMessage As String

        Try

            'Map param
            objGetLergRequest.Npa = ObjGetLerg.Npa
            ' VB names ignore case, so Npa and Nxx reach the request's NPA and NXX. An NXX of
            ' Nothing goes out as a nil element.
            objGetLergRequest.Nxx = ObjGetLerg.Nxx
            objLERGHeaderInfoValue.TranId = Guid.NewGuid()
            objLERGHeaderInfoValue.LogOnly = blnLogOnly
            ' The enum cast goes by numeric value, so both override enums must keep matching
            ' numbers.
            objLERGHeaderInfoValue.DataSourceOverride = CType(enDataSourceOverrideType, WS_Telephony.DataSourceOverrideType)
            objLERGService.RennotorHeaderInfoValue = objLERGHeaderInfoValue

            'set external webservice references
            setallExternalWebServiceReferences()

            ' Must follow setallExternalWebServiceReferences, which loads the address read here.
            objLERGService.Url = refAllExternalWebservices.ExtRefLERGServices

            'Call Service
            objGetLergResponse = objLERGService.GetLerg6ByNpaNxx(objGetLergRequest)

            ' A missing response or Result skips the log and all later mapping.
            If Not objGetLergResponse Is Nothing Then

                If Not objGetLergResponse.Result Is Nothing Then

                    objLERGServiceResult = New DraviVio.CommonEntities.Library.WSResult()
                    objLERGServiceResult.Code = objGetLergResponse.Result.ReturnCode.ToString()
                    objLERGServiceResult.Description = objGetLergResponse.Result.Description
                    objLERGServiceResult.Type = DraviVio.CommonEntities.Library.ResultType.Success.ToString()

                    ' Recorded as Success with code 100 whenever a Result came back, whatever its
                    ' ReturnCode.
                    IntegrationServiceBase.SendIntegrationLogs(objLERGHeaderInfoValue.TranId, enDataSources.WebMethodsCPS.GetDescription(), enRequestTypes.LERGServiceCall.GetDescription(), enRequestModules.Telephony, DraviVio.CommonEntities.Library.csCommon.LogXMLFromCommonEntity(objLERGServiceResult), "", 100, Boolean.Parse(blnLogOnly))

                End If

            End If

        Catch ex As Exception

            'exception
            errorMessage = String.Format(Constants.LogMsgError_SubmitTransaction, enDataSources.WebMethodsCPS.GetDescription(), enRequestTypes.LERGServiceCall.GetDescription(), enRequestModules.Telephony, objLERGHeaderInfoValue.TranId.ToString(), Nothing, ex.Message, ex.StackTrace, blnLogOnly)

            ' The first failure entry, passing 300, with the exception message and the formatted
            ' detail.
            DraviVio.CommonEntities.Library.IntegrationServiceBase.SendIntegrationLogs(objLERGHeaderInfoValue.TranId, enDataSources.WebMethodsCPS.GetDescription(), enRequestTypes.LERGServiceCall.GetDescription(), enRequestModules.Telephony, ex.Message, errorMessage, 300, Boolean.Parse(blnLogOnly))

            ' A second entry is written only if a response with a Result was already stored when
            ' the exception occurred.
            If Not objGetLergResponse Is Nothing Then

                If Not objGetLergResponse.Result Is Nothing Then

                    objLERGServiceResult = New DraviVio.CommonEntities.Library.WSResult()
                    objLERGServiceResult.Code = objGetLergResponse.Result.ReturnCode.ToString()
                    objLERGServiceResult.Description = objGetLergResponse.Result.Description
                    If Not ex Is Nothing Then
                        objLERGServiceResult.Description &= " : " & ex.Message
                    End If

                    IntegrationServiceBase.SendIntegrationLogs(objLERGHeaderInfoValue.TranId, enDataSources.WebMethodsCPS.GetDescription(), enRequestTypes.LERGServiceCall.GetDescription(), enRequestModules.Telephony, DraviVio.CommonEntities.Library.csCommon.LogXMLFromCommonEntity(objLERGServiceResult), "", 300, Boolean.Parse(blnLogOnly))

                End If

            End If

        End Try

        If Not objGetLergResponse Is Nothing AndAlso Not objGetLergResponse.Result Is Nothing Then

            GetLERGResponse.CsgTransactionId = objGetLergResponse.Result.ReferenceCode
            GetLERGResponse.Message = objGetLergResponse.Result.Description

            ' An exact, case-sensitive match on the description text swaps in RalmelorBLCODORECORD
            ' for the returned code. Message and Status still carry the original description.
            If objGetLergResponse.Result.Description = RalmelorBLNoRecordMessage Then
                GetLERGResponse.ResultCode = RalmelorBLCODORECORD
            Else
                GetLERGResponse.ResultCode = objGetLergResponse.Result.ReturnCode.ToString()
            End If

            GetLERGResponse.Status = objGetLergResponse.Result.Description

            ' Count on an array is the LINQ extension and equals Length here.
            If Not objGetLergResponse.LergItems Is Nothing AndAlso objGetLergResponse.LergItems.Count > 0 Then

                'Map data
                Dim objLERGListItems As New List(Of LergItem)

                ' The unqualified LergItem created below is the program's own type, the one with
                ' Date_Update, and is distinct from WS_Telephony.LergItem used for the loop
                ' variable.
                For Each item As WS_Telephony.LergItem In objGetLergResponse.LergItems

                    'Get values from result - Prepare the Object
                    Dim objLergItem As New LergItem()

                    ' The service's Date field is stored as Date_Update, still as unparsed text.
                    objLergItem.Date_Update = item.Date
                    objLergItem.Lerg6_ID = item.Lerg6_ID
                    objLergItem.Lata = item.Lata
                    objLergItem.Lata_Name = item.Lata_Name
                    objLergItem.Status = item.Status
                    objLergItem.Eff_Date = item.Eff_Date
                    objLergItem.NPA = item.NPA
                    ' NXX is copied as an integer, so a leading zero was already lost when the
                    ' reply was deserialized.
                    objLergItem.NXX = item.NXX
                    objLergItem.Block_ID = item.Block_ID
                    objLergItem.COC_Type = item.COC_Type


                    objLergItem.SSC = item.SSC
                    objLergItem.DIND = item.DIND
                    objLergItem.TD_EO = item.TD_EO
                    objLergItem.TD_AT = item.TD_AT
                    objLergItem.Portable = item.Portable
                    objLergItem.AOCN = item.AOCN
                    objLergItem.OCN = item.OCN
                    objLergItem.LOC_NAME = item.LOC_NAME
                    objLergItem.LOC_COUNTY = item.LOC_COUNTY
                    objLergItem.LOC_STATE = item.LOC_STATE
                    objLergItem.RC_ABBRE = item.RC_ABBRE
                    objLergItem.RC_TYPE = item.RC_TYPE


                    ' LINE_FR and LINE_TO are copied without their Specified flags, so an absent
                    ' element and an explicit 0 both arrive as 0.
                    objLergItem.LINE_FR = item.LINE_FR

                    objLergItem.LINE_TO = item.LINE_TO

                    objLergItem.Switch = item.Switch
                    objLergItem.SHA_INDICATOR = item.SHA_INDICATOR
                    objLergItem.Test_Line_Num = item.Test_Line_Num
                    objLergItem.Test_Line_Response = item.Test_Line_Response
                    ' The Specified flag is not copied here either, so an absent expiry date
                    ' arrives as the Date default.
                    objLergItem.Test_Line_Exp_Date = item.Test_Line_Exp_Date
                    objLergItem.BLK_POOL = item.BLK_POOL
                    objLergItem.RC_LATA = item.RC_LATA
                    objLergItem.Creation_Date = item.Creation_Date
                    objLergItem.Last_Mod = item.Last_Mod

                    'Add initialized lergItem to the list
                    objLERGListItems.Add(objLergItem)
                Next

                'finally sent to the enterprise WS
                If Not objLERGListItems Is Nothing Then
                    ' LergItems is assigned as an array in the order the service sent the items.
                    GetLERGResponse.LergItems = objLERGListItems.ToArray
                End If


            End If

        End If

        ' Returns the message on every path, including after a swallowed exception.
        Return GetLERGResponse

    End Function

    ''' <summary>
    ''' Reloads the endpoint references; GetLERG calls it right before setting the proxy Url.
    ''' </summary>
    Private Sub setallExternalWebServiceReferences()

        refAllExternalWebservices = AllExternalWebserviceReferences.GetWebServiceReferences()

    End Sub

#End Region

End Class
