' Maps the program's CLU lineup request messages onto the WSCLU proxy and maps the service's
' LineupResponse back into a CLUGetLineupResponseMessage, with integration logging around each
' call. The three public lookups follow one order: read the log-only flag from the first row of
' the logging table, fill the request and the shared header with a new TranId, reload the endpoint
' references, point a new proxy at the CLU address, call the blocking operation, and log with code
' 100 when a Result came back. Exceptions raised inside the Try are logged with code 300 and
' swallowed, so the caller always gets a response object, filled only as far as a Result arrived.
' The header object lives on the instance, so each call rewrites the values a previous call left
' there.
Imports EBSServicesProvider.WSCLU

Public Class clsCLUServices
#Region "private Vars"
    ''' <summary>
    ''' Refilled by setallExternalWebServiceReferences at the start of every call. It stays Nothing
    ''' until the first call reaches that step.
    ''' </summary>
    Private refAllExternalWebservices As AllExternalWebserviceReferences

    ''' <summary>
    ''' One header object serves all three methods. Each call overwrites TranId, LogOnly and
    ''' DataSourceOverride, then hands the object to that call's proxy.
    ''' </summary>
    Private objCLUHeaderInfoValue As New WSCLU.RennotorHeaderInfo

#End Region

#Region "Methods"


    ''' <summary>
    ''' Looks up lineups by system FTA. On success, CLULineupItems holds one CLULineup per service
    ''' lineup. On a swallowed failure, the message comes back with its fields unset.
    ''' </summary>
    Public Function GetLineup(ByVal GetLineupRequest As CLUGetLineupRequestMessage, ByVal dtTransactionIDforLogging As DataTable, ByVal enDataSourceOverrideType As DraviVio.CommonEntities.Library.datasourceOverrideType) As CLUGetLineupResponseMessage

        Dim GetLineupResponse As New CLUGetLineupResponseMessage
        ' A new proxy is created for every call. The address its constructor reads from settings
        ' is replaced before the call is made.
        Dim objCluService As WSCLU.CLUServicePort = New WSCLU.CLUServicePort()

        Dim objWSGetLineupBySystemFTARequest = New WSCLU.GetLineupBySystemFTARequest()
        ' Because this starts as an instance rather than Nothing, the checks after a failed call
        ' look at this empty object whenever the call threw before assigning.
        Dim objWSGetLineupBySystemFTAResponse = New WSCLU.LineupResponse()

        ' Row 0 is read outside the Try, so an empty table or a missing column throws straight to
        ' the caller, and nothing is logged.
        Dim strTransactionID As String = dtTransactionIDforLogging.Rows(0)(LOG_COLUMN_NAME_TRANSACTIONID).ToString()
        Dim intLoggingID As Integer = CInt(dtTransactionIDforLogging.Rows(0)(LOG_COLUMN_NAME_LOGGINGID).ToString())
        ' Boolean.Parse accepts True or False in any case, and any other text throws here, also
        ' outside the Try.
        Dim blnLogOnly As Boolean = Boolean.Parse(dtTransactionIDforLogging.Rows(0)(LOG_COLUMN_NAME_LOGONLY).ToString())
        ' Holds the WSResult that is serialized into the log entry; it stays Nothing unless a
        ' Result came back.
        Dim objCluServiceResult As DraviVio.CommonEntities.Library.WSResult = Nothing

        Dim errorMessage As String

        Try

            'Map param
            ' TranId is assigned before the systemFTA conversion, so if CInt throws, the catch
            ' block logs under this call's own TranId.
            objCLUHeaderInfoValue.TranId = Guid.NewGuid()
            objWSGetLineupBySystemFTARequest.SystemFTA = CInt(GetLineupRequest.systemFTA)
            objCLUHeaderInfoValue.LogOnly = blnLogOnly
            ' Converts between two separate enum types by numeric value, so both must keep the
            ' same number for the same meaning.
            objCLUHeaderInfoValue.DataSourceOverride = CType(enDataSourceOverrideType, WSCLU.DataSourceOverrideType)
            ' The proxy serializes this object as the SOAP header on its next call, so every
            ' header field has to be filled before the call.
            objCluService.RennotorHeaderInfoValue = objCLUHeaderInfoValue

            'set external webservice references
            setallExternalWebServiceReferences()

            ' Must come after setallExternalWebServiceReferences, which fills
            ' refAllExternalWebservices. Setting Url through the proxy's shadowing property can
            ' also turn default credentials off when moving away from a localhost address.
            objCluService.Url = refAllExternalWebservices.ExtRefCLUServices

            'Call Service
            objWSGetLineupBySystemFTAResponse = objCluService.GetLineupBySystemFTA(objWSGetLineupBySystemFTARequest)

            ' When the response or its Result is Nothing, the log below and all later mapping are
            ' skipped, and the method returns an empty message without an error.
            If Not objWSGetLineupBySystemFTAResponse Is Nothing Then

                If Not objWSGetLineupBySystemFTAResponse.Result Is Nothing Then

                    objCluServiceResult = New DraviVio.CommonEntities.Library.WSResult()
                    objCluServiceResult.Code = objWSGetLineupBySystemFTAResponse.Result.ReturnCode.ToString
                    objCluServiceResult.Description = objWSGetLineupBySystemFTAResponse.Result.Description
                    ' Type is recorded as Success whenever a Result came back, whatever ReturnCode
                    ' says. The code itself goes into Code.
                    objCluServiceResult.Type = DraviVio.CommonEntities.Library.ResultType.Success.ToString

                    ' The WSResult is turned into XML for the log entry. This path passes 100,
                    ' while the catch passes 300.
                    IntegrationServiceBase.SendIntegrationLogs(objCLUHeaderInfoValue.TranId, enDataSources.WebMethodsCPS.GetDescription(),
                                                               enRequestTypes.EnterpriseCLUServiceCall.GetDescription(), enRequestModules.CLU,
                                                               DraviVio.CommonEntities.Library.csCommon.LogXMLFromCommonEntity(objCluServiceResult), "",
                                                               100, Boolean.Parse(blnLogOnly))
                End If

            End If

        Catch ex As Exception

            'exception
            errorMessage = String.Format(Constants.LogMsgError_SubmitTransaction, enDataSources.WebMethodsCPS.GetDescription(),
                                         enRequestTypes.EnterpriseCLUServiceCall.GetDescription(), enRequestModules.CLU,
                                         objCLUHeaderInfoValue.TranId.ToString(), Nothing, ex.Message, ex.StackTrace, blnLogOnly)

            ' The first failure entry carries the exception message as its payload and the
            ' formatted errorMessage, which includes the stack trace, as its detail.
            DraviVio.CommonEntities.Library.IntegrationServiceBase.SendIntegrationLogs(objCLUHeaderInfoValue.TranId,
                                                                                            enDataSources.WebMethodsCPS.GetDescription(),
                                                                                            enRequestTypes.EnterpriseCLUServiceCall.GetDescription(),
                                                                                            enRequestModules.CLU, ex.Message, errorMessage,
                                                                                            300, Boolean.Parse(blnLogOnly))

            ' If the call itself threw, the variable still holds the starting LineupResponse. If
            ' the exception came later, for example from the success log, it holds the real
            ' response, and a second entry appends the exception text: description X with message
            ' Y gives "X : Y".
            If Not objWSGetLineupBySystemFTAResponse Is Nothing Then

                If Not objWSGetLineupBySystemFTAResponse.Result Is Nothing Then

                    objCluServiceResult = New DraviVio.CommonEntities.Library.WSResult()
                    objCluServiceResult.Code = objWSGetLineupBySystemFTAResponse.Result.ReturnCode.ToString
                    objCluServiceResult.Description = objWSGetLineupBySystemFTAResponse.Result.Description
                    If Not ex Is Nothing Then
                        objCluServiceResult.Description &= " : " & ex.Message
                    End If

                    IntegrationServiceBase.SendIntegrationLogs(objCLUHeaderInfoValue.TranId, enDataSources.WebMethodsCPS.GetDescription(),
                                                               enRequestTypes.EnterpriseCLUServiceCall.GetDescription(), enRequestModules.CLU,
                                                               DraviVio.CommonEntities.Library.csCommon.LogXMLFromCommonEntity(objCluServiceResult), "",
                                                               300, Boolean.Parse(blnLogOnly))
                End If

            End If

        End Try

        ' Everything from here runs outside the Try. A lineup with LineupChannels set to
        ' Nothing gets an empty channel array.
        If Not objWSGetLineupBySystemFTAResponse Is Nothing AndAlso Not objWSGetLineupBySystemFTAResponse.Result Is Nothing Then

            ' The service's ReferenceCode, not any id sent in the request, becomes
            ' CsgTransactionId.
            GetLineupResponse.CsgTransactionId = objWSGetLineupBySystemFTAResponse.Result.ReferenceCode
            ' Message and Status both receive the same description text.
            GetLineupResponse.Message = objWSGetLineupBySystemFTAResponse.Result.Description

            ' Exact text match on the description. A match replaces the returned code with
            ' RalmelorBLCODORECORD, while Message and Status keep the description.
            If objWSGetLineupBySystemFTAResponse.Result.Description = RalmelorBLNoRecordMessage Then
                GetLineupResponse.ResultCode = RalmelorBLCODORECORD
            Else
                GetLineupResponse.ResultCode = objWSGetLineupBySystemFTAResponse.Result.ReturnCode.ToString()
            End If

            GetLineupResponse.Status = objWSGetLineupBySystemFTAResponse.Result.Description

            ' A Nothing or zero-length Lineups array leaves CLULineupItems unset rather than an
            ' empty array.
            If Not objWSGetLineupBySystemFTAResponse.Lineups Is Nothing AndAlso objWSGetLineupBySystemFTAResponse.Lineups.Length > 0 Then

                ' Collects the mapped lineups in the service's order.
                Dim lstCLULineupResponse As New List(Of CLULineup)()
                ' A single channel list is reused across lineups: ToArray copies it into each
                ' lineup, and then it is cleared. For example, lineup A with 3 channels followed
                ' by lineup B whose LineupChannels is Nothing gives A 3 channels and B 0.
                Dim lstCLUChannel As New List(Of CLUChannel)

                'Map data
                For Each item As WSCLU.SingleLineup In objWSGetLineupBySystemFTAResponse.Lineups

                    'Create New List
                    Dim objCLULineup As New CLULineup()

                    ' get values from result - prepare the object

                    objCLULineup.LineupName = item.LineupName
                    ' LineupID is already Integer, so CInt leaves it unchanged.
                    objCLULineup.LineupID = CInt(item.LineupID)


                    ' Create List of Channels for the object - also get values
                    If Not item.LineupChannels Is Nothing Then
                    ' Channels are copied in the order received, and each becomes a new
                    ' CLUChannel.
                    For Each channel As WSCLU.SingleChannel In item.LineupChannels
                        Dim objCLUChannel As New CLUChannel()

                        objCLUChannel.ChannelName = channel.ChannelName
                        ' ChannelNumber becomes text, so 7 becomes "7". A channel whose number
                        ' element was missing arrives as 0 and maps to "0".
                        objCLUChannel.ChannelNumber = CStr(channel.ChannelNumber)
                        objCLUChannel.ServiceLevel = channel.ServiceLevel

                        'add channel values to the list 
                        lstCLUChannel.Add(objCLUChannel)

                    Next
                    End If

                    'Set Channel list to the object
                    objCLULineup.CLUChannelItems = lstCLUChannel.ToArray()

                    'add initialzed object to the list
                    lstCLULineupResponse.Add(objCLULineup)

                    'Let's empty the channel list for the next go
                    lstCLUChannel.Clear()

                Next

                ' Finally sent to WS
                If Not lstCLULineupResponse Is Nothing Then
                    ' CLULineupItems is assigned once, after every lineup is built.
                    GetLineupResponse.CLULineupItems = lstCLULineupResponse.ToArray()
                End If
            End If

        End If

        ' Returns the message object on every path that reaches here.
        Return GetLineupResponse

    End Function

    ''' <summary>
    ''' Same flow as GetLineup, but the lookup key is the caller's CsgTransactionId parsed into a
    ''' Guid for the service's TransactionID.
    ''' </summary>
    Public Function GetLineupByTransactionId(ByVal GetLineupByIDRequest As CLUGetLineupByTransactionIdRequestMessage, ByVal dtTransactionIDforLogging As DataTable, ByVal enDataSourceOverrideType As DraviVio.CommonEntities.Library.datasourceOverrideType) As CLUGetLineupResponseMessage

        Dim GetLineupByIdResponse As New CLUGetLineupResponseMessage
        ' A new proxy for this call; its settings address is overwritten before the call.
        Dim objCluService As WSCLU.CLUServicePort = New WSCLU.CLUServicePort()

        Dim objWSGetLineupByIDRequest = New WSCLU.GetLineupByIDRequest()
        Dim objWSGetLineupByIDResponse = New WSCLU.LineupResponse()

        ' The same first-row read as GetLineup, outside the Try, so a missing row or column
        ' propagates uncaught.
        Dim strTransactionID As String = dtTransactionIDforLogging.Rows(0)(LOG_COLUMN_NAME_TRANSACTIONID).ToString()
        Dim intLoggingID As Integer = CInt(dtTransactionIDforLogging.Rows(0)(LOG_COLUMN_NAME_LOGGINGID).ToString())
        Dim blnLogOnly As Boolean = Boolean.Parse(dtTransactionIDforLogging.Rows(0)(LOG_COLUMN_NAME_LOGONLY).ToString())
        Dim objCluServiceResult As DraviVio.CommonEntities.Library.WSResult = Nothing

        Dim errorMessage As String

        Try

            'Map param
            objWSGetLineupByIDRequest.TransactionID = Guid.Parse(GetLineupByIDRequest.CsgTransactionId)
            ' Guid.Parse runs before this line. A CsgTransactionId that is not a valid GUID
            ' therefore jumps to the catch while the header still holds whatever TranId an earlier
            ' call left, and the failure is logged under that value.
            objCLUHeaderInfoValue.TranId = Guid.NewGuid()
            objCLUHeaderInfoValue.LogOnly = blnLogOnly
            ' Cast by numeric value between the caller's enum and the proxy's enum.
            objCLUHeaderInfoValue.DataSourceOverride = CType(enDataSourceOverrideType, WSCLU.DataSourceOverrideType)
            objCluService.RennotorHeaderInfoValue = objCLUHeaderInfoValue

            'set external webservice references
            setallExternalWebServiceReferences()

            ' The address is assigned only after the references have been refreshed for this call.
            objCluService.Url = refAllExternalWebservices.ExtRefCLUServices

            'Call Service
            objWSGetLineupByIDResponse = objCluService.GetLineupByID(objWSGetLineupByIDRequest)

            ' With no response or no Result, nothing is logged here, and the mapping below is
            ' skipped as well.
            If Not objWSGetLineupByIDResponse Is Nothing Then

                If Not objWSGetLineupByIDResponse.Result Is Nothing Then

                    objCluServiceResult = New DraviVio.CommonEntities.Library.WSResult()
                    objCluServiceResult.Code = objWSGetLineupByIDResponse.Result.ReturnCode.ToString
                    objCluServiceResult.Description = objWSGetLineupByIDResponse.Result.Description
                    ' Recorded as Success whenever a Result exists, regardless of ReturnCode.
                    objCluServiceResult.Type = DraviVio.CommonEntities.Library.ResultType.Success.ToString

                    IntegrationServiceBase.SendIntegrationLogs(objCLUHeaderInfoValue.TranId, enDataSources.WebMethodsCPS.GetDescription(),
                                                               enRequestTypes.EnterpriseCLUServiceCall.GetDescription(), enRequestModules.CLU,
                                                               DraviVio.CommonEntities.Library.csCommon.LogXMLFromCommonEntity(objCluServiceResult), "",
                                                               100, Boolean.Parse(blnLogOnly))
                End If

            End If

        Catch ex As Exception

            'exception
            errorMessage = String.Format(Constants.LogMsgError_SubmitTransaction, enDataSources.WebMethodsCPS.GetDescription(),
                                         enRequestTypes.EnterpriseCLUServiceCall.GetDescription(), enRequestModules.CLU,
                                         objCLUHeaderInfoValue.TranId.ToString(), Nothing, ex.Message, ex.StackTrace, blnLogOnly)

            DraviVio.CommonEntities.Library.IntegrationServiceBase.SendIntegrationLogs(objCLUHeaderInfoValue.TranId,
                                                                                            enDataSources.WebMethodsCPS.GetDescription(),
                                                                                            enRequestTypes.EnterpriseCLUServiceCall.GetDescription(),
                                                                                            enRequestModules.CLU, ex.Message, errorMessage,
                                                                                            300, Boolean.Parse(blnLogOnly))

            ' Logs a second entry only when a response with a Result was stored before the
            ' exception occurred.
            If Not objWSGetLineupByIDResponse Is Nothing Then

                If Not objWSGetLineupByIDResponse.Result Is Nothing Then

                    objCluServiceResult = New DraviVio.CommonEntities.Library.WSResult()
                    objCluServiceResult.Code = objWSGetLineupByIDResponse.Result.ReturnCode.ToString
                    objCluServiceResult.Description = objWSGetLineupByIDResponse.Result.Description
                    If Not ex Is Nothing Then
                        objCluServiceResult.Description &= " : " & ex.Message
                    End If

                    IntegrationServiceBase.SendIntegrationLogs(objCLUHeaderInfoValue.TranId, enDataSources.WebMethodsCPS.GetDescription(),
                                                               enRequestTypes.EnterpriseCLUServiceCall.GetDescription(), enRequestModules.CLU,
                                                               DraviVio.CommonEntities.Library.csCommon.LogXMLFromCommonEntity(objCluServiceResult), "",
                                                               300, Boolean.Parse(blnLogOnly))
                End If

            End If

        End Try

        ' Mapping runs outside the Try. A lineup whose LineupChannels is Nothing gets an empty
        ' channel array.
        If Not objWSGetLineupByIDResponse Is Nothing AndAlso Not objWSGetLineupByIDResponse.Result Is Nothing Then

            ' CsgTransactionId is taken from the service's ReferenceCode, which can differ from
            ' the id the caller sent.
            GetLineupByIdResponse.CsgTransactionId = objWSGetLineupByIDResponse.Result.ReferenceCode
            GetLineupByIdResponse.Message = objWSGetLineupByIDResponse.Result.Description

            ' Exact text match, so RalmelorBLCODORECORD replaces the returned code only when the
            ' description is identical.
            If objWSGetLineupByIDResponse.Result.Description = RalmelorBLNoRecordMessage Then
                GetLineupByIdResponse.ResultCode = RalmelorBLCODORECORD
            Else
                GetLineupByIdResponse.ResultCode = objWSGetLineupByIDResponse.Result.ReturnCode.ToString()
            End If

            GetLineupByIdResponse.Status = objWSGetLineupByIDResponse.Result.Description

            ' No lineups leaves CLULineupItems unset.
            If Not objWSGetLineupByIDResponse.Lineups Is Nothing AndAlso objWSGetLineupByIDResponse.Lineups.Length > 0 Then

                Dim lstCLULineupResponse As New List(Of CLULineup)()
                ' Reused per lineup and cleared after ToArray copies it, so channels never carry
                ' over to the next lineup.
                Dim lstCLUChannel As New List(Of CLUChannel)

                'Map data
                For Each item As WSCLU.SingleLineup In objWSGetLineupByIDResponse.Lineups

                    'Create New List
                    Dim objCLULineup As New CLULineup()

                    ' get values from result - prepare the object

                    objCLULineup.LineupName = item.LineupName
                    ' CInt on an Integer LineupID changes nothing.
                    objCLULineup.LineupID = CInt(item.LineupID)

                    ' Create List of Channels for the object - also get values
                    If Not item.LineupChannels Is Nothing Then
                    For Each channel As WSCLU.SingleChannel In item.LineupChannels
                        Dim objCLUChannel As New CLUChannel()

                        objCLUChannel.ChannelName = channel.ChannelName
                        ' Converts the integer channel number to its decimal text.
                        objCLUChannel.ChannelNumber = CStr(channel.ChannelNumber)
                        objCLUChannel.ServiceLevel = channel.ServiceLevel

                        'add channel values to the list 
                        lstCLUChannel.Add(objCLUChannel)

                    Next
                    End If

                    'Set Channel list to the object
                    objCLULineup.CLUChannelItems = lstCLUChannel.ToArray()

                    'add initialized object to the list
                    lstCLULineupResponse.Add(objCLULineup)

                    'Let's empty the channel list for the next go
                    lstCLUChannel.Clear()

                Next

                ' Finally sent to WS
                If Not lstCLULineupResponse Is Nothing Then
                    ' The assignment happens only when at least one lineup came back.
                    GetLineupByIdResponse.CLULineupItems = lstCLULineupResponse.ToArray()
                End If
            End If

        End If

        ' The message is returned even after a swallowed exception, with only the fields mapped
        ' before the failure.
        Return GetLineupByIdResponse

    End Function

    ''' <summary>
    ''' Looks up lineups by zip and optional zip4. The response echoes the zip values and otherwise
    ''' maps like GetLineup.
    ''' </summary>
    Public Function GetLineupByZipZip4(ByVal GetLineupByZipZip4Request As CLUGetLineupByZipZip4RequestMessage, ByVal dtTransactionIDforLogging As DataTable, ByVal enDataSourceOverrideType As DraviVio.CommonEntities.Library.datasourceOverrideType) As CLUGetLineupResponseMessage

        Dim GetLineupByZipZip4Response As New CLUGetLineupResponseMessage
        Dim objCluService As WSCLU.CLUServicePort = New WSCLU.CLUServicePort()

        Dim objWSGetLineupByZipZip4Request = New WSCLU.GetLineupByZipZip4Request()
        Dim objWSGetLineupByZipZip4Response = New WSCLU.LineupResponse()

        ' The logging table is read outside the Try, as in the other two lookups.
        Dim strTransactionID As String = dtTransactionIDforLogging.Rows(0)(LOG_COLUMN_NAME_TRANSACTIONID).ToString()
        Dim intLoggingID As Integer = CInt(dtTransactionIDforLogging.Rows(0)(LOG_COLUMN_NAME_LOGGINGID).ToString())
        Dim blnLogOnly As Boolean = Boolean.Parse(dtTransactionIDforLogging.Rows(0)(LOG_COLUMN_NAME_LOGONLY).ToString())
        Dim objCluServiceResult As DraviVio.CommonEntities.Library.WSResult = Nothing

        Dim errorMessage As String

        Try

            'Map param
            objWSGetLineupByZipZip4Request.Zip = GetLineupByZipZip4Request.Zip
            ' Zip and Zip4 are copied as given, with no trimming or format check. A Nothing Zip4
            ' is left out of the request XML.
            objWSGetLineupByZipZip4Request.Zip4 = GetLineupByZipZip4Request.Zip4
            ' A new TranId is set for this call, after both zip values have been copied.
            objCLUHeaderInfoValue.TranId = Guid.NewGuid()
            objCLUHeaderInfoValue.LogOnly = blnLogOnly
            objCLUHeaderInfoValue.DataSourceOverride = CType(enDataSourceOverrideType, WSCLU.DataSourceOverrideType)
            objCluService.RennotorHeaderInfoValue = objCLUHeaderInfoValue

            'set external webservice references
            setallExternalWebServiceReferences()

            ' The address comes from the refreshed references and is set just before the call.
            objCluService.Url = refAllExternalWebservices.ExtRefCLUServices

            'Call Service
            objWSGetLineupByZipZip4Response = objCluService.GetLineupByZipZip4(objWSGetLineupByZipZip4Request)

            ' No response or no Result means no success log and no mapping.
            If Not objWSGetLineupByZipZip4Response Is Nothing Then

                If Not objWSGetLineupByZipZip4Response.Result Is Nothing Then

                    objCluServiceResult = New DraviVio.CommonEntities.Library.WSResult()
                    objCluServiceResult.Code = objWSGetLineupByZipZip4Response.Result.ReturnCode.ToString
                    objCluServiceResult.Description = objWSGetLineupByZipZip4Response.Result.Description
                    ' Type is Success whenever a Result came back.
                    objCluServiceResult.Type = DraviVio.CommonEntities.Library.ResultType.Success.ToString

                    IntegrationServiceBase.SendIntegrationLogs(objCLUHeaderInfoValue.TranId, enDataSources.WebMethodsCPS.GetDescription(),
                                                               enRequestTypes.EnterpriseCLUServiceCall.GetDescription(), enRequestModules.CLU,
                                                               DraviVio.CommonEntities.Library.csCommon.LogXMLFromCommonEntity(objCluServiceResult), "",
                                                               100, Boolean.Parse(blnLogOnly))
                End If

            End If

        Catch ex As Exception

            'exception
            errorMessage = String.Format(Constants.LogMsgError_SubmitTransaction, enDataSources.WebMethodsCPS.GetDescription(),
                                         enRequestTypes.EnterpriseCLUServiceCall.GetDescription(), enRequestModules.CLU,
                                         objCLUHeaderInfoValue.TranId.ToString(), Nothing, ex.Message, ex.StackTrace, blnLogOnly)

            DraviVio.CommonEntities.Library.IntegrationServiceBase.SendIntegrationLogs(objCLUHeaderInfoValue.TranId,
                                                                                            enDataSources.WebMethodsCPS.GetDescription(),
                                                                                            enRequestTypes.EnterpriseCLUServiceCall.GetDescription(),
                                                                                            enRequestModules.CLU, ex.Message, errorMessage,
                                                                                            300, Boolean.Parse(blnLogOnly))

            ' The second failure entry is written only if a response with a Result was already
            ' stored.
            If Not objWSGetLineupByZipZip4Response Is Nothing Then

                If Not objWSGetLineupByZipZip4Response.Result Is Nothing Then

                    objCluServiceResult = New DraviVio.CommonEntities.Library.WSResult()
                    objCluServiceResult.Code = objWSGetLineupByZipZip4Response.Result.ReturnCode.ToString
                    objCluServiceResult.Description = objWSGetLineupByZipZip4Response.Result.Description
                    If Not ex Is Nothing Then
                        objCluServiceResult.Description &= " : " & ex.Message
                    End If

                    IntegrationServiceBase.SendIntegrationLogs(objCLUHeaderInfoValue.TranId, enDataSources.WebMethodsCPS.GetDescription(),
                                                               enRequestTypes.EnterpriseCLUServiceCall.GetDescription(), enRequestModules.CLU,
                                                               DraviVio.CommonEntities.Library.csCommon.LogXMLFromCommonEntity(objCluServiceResult), "",
                                                               300, Boolean.Parse(blnLogOnly))
                End If

            End If

        End Try

        ' Mapping runs outside the Try. A lineup with LineupChannels set to Nothing gets an empty
        ' channel array.
        If Not objWSGetLineupByZipZip4Response Is Nothing AndAlso Not objWSGetLineupByZipZip4Response.Result Is Nothing Then

            GetLineupByZipZip4Response.CsgTransactionId = objWSGetLineupByZipZip4Response.Result.ReferenceCode
            GetLineupByZipZip4Response.Message = objWSGetLineupByZipZip4Response.Result.Description
            ' Zip is echoed from the caller's request, not from the service reply.
            GetLineupByZipZip4Response.Zip = GetLineupByZipZip4Request.Zip

            ' An empty or Nothing Zip4 leaves the response's Zip4 at its default value.
            If Not String.IsNullOrEmpty(GetLineupByZipZip4Request.Zip4) Then

                GetLineupByZipZip4Response.Zip4 = GetLineupByZipZip4Request.Zip4

            End If

            ' Exact text match on the description selects RalmelorBLCODORECORD over the returned
            ' code.
            If objWSGetLineupByZipZip4Response.Result.Description = RalmelorBLNoRecordMessage Then
                GetLineupByZipZip4Response.ResultCode = RalmelorBLCODORECORD
            Else
                GetLineupByZipZip4Response.ResultCode = objWSGetLineupByZipZip4Response.Result.ReturnCode.ToString()
            End If

            ' Status repeats the description that was also placed in Message.
            GetLineupByZipZip4Response.Status = objWSGetLineupByZipZip4Response.Result.Description

            ' Mapping is skipped when Lineups is Nothing or has no entries.
            If Not objWSGetLineupByZipZip4Response.Lineups Is Nothing AndAlso objWSGetLineupByZipZip4Response.Lineups.Length > 0 Then

                Dim lstCLULineupResponse As New List(Of CLULineup)()
                ' The channel list is shared across lineups and cleared after each copy.
                Dim lstCLUChannel As New List(Of CLUChannel)

                'Map data
                For Each item As WSCLU.SingleLineup In objWSGetLineupByZipZip4Response.Lineups

                    'Create New List
                    Dim objCLULineup As New CLULineup()

                    ' get values from result - prepare the object

                    objCLULineup.LineupName = item.LineupName
                    objCLULineup.LineupID = CInt(item.LineupID)


                    ' Create List of Channels for the object - also get values
                    If Not item.LineupChannels Is Nothing Then
                    For Each channel As WSCLU.SingleChannel In item.LineupChannels
                        Dim objCLUChannel As New CLUChannel()

                        objCLUChannel.ChannelName = channel.ChannelName
                        ' A missing channel number element maps to "0".
                        objCLUChannel.ChannelNumber = CStr(channel.ChannelNumber)
                        objCLUChannel.ServiceLevel = channel.ServiceLevel

                        'add channel values to the list 
                        lstCLUChannel.Add(objCLUChannel)

                    Next
                    End If

                    'Set Channel list to the object
                    objCLULineup.CLUChannelItems = lstCLUChannel.ToArray()

                    'add initialized object to the list
                    lstCLULineupResponse.Add(objCLULineup)

                    'Let's empty the channel list for the next go
                    lstCLUChannel.Clear()

                Next

                ' Finally sent to WS
                If Not lstCLULineupResponse Is Nothing Then
                    ' Lineups are stored as an array in the order the service returned them.
                    GetLineupByZipZip4Response.CLULineupItems = lstCLULineupResponse.ToArray()
                End If
            End If

        End If

        ' Returns the filled message, or a mostly empty one after a swallowed failure.
        Return GetLineupByZipZip4Response

    End Function

    ''' <summary>
    ''' Replaces the whole reference set each time it is called. Every public method calls it right
    ''' before assigning the proxy Url.
    ''' </summary>
    Private Sub setallExternalWebServiceReferences()

        refAllExternalWebservices = AllExternalWebserviceReferences.GetWebServiceReferences()

    End Sub

#End Region

End Class
