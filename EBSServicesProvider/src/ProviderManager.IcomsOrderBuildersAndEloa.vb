' Converts replies from several SOAP proxies (order, location, serviceability, customer order
' criteria and ELOA) into EntityEBSServices result types, and implements GetELOA, which sends an
' ELOA/TPV inquiry and maps its reply. The Build helpers copy field by field and call each other
' for nested parts: BuildResult uses BuildResultExceptionInfo and BuildCsgStatusMessage, and
' BuildGetOrdersResult uses BuildWorkOrderInfo. The GetResultObj family repeats the status-message
' copy inline for each proxy response type. With Option Strict Off, those methods can assign proxy
' enums to entity enums without casts. Every helper rethrows on failure, while GetELOA catches all
' errors and reports them inside its returned response.
Option Strict Off
Option Explicit On

Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Net
Imports DraviVio.CommonEntities.Library
Imports System.Xml.XPath

Partial Public Class ProviderManager
    Inherits IEBSServicesProvider

#Region "Declarations"
#End Region

#Region "Helper Methods"

    ''' <summary>
    ''' Maps an order-service Result onto the entity Result. Nested exception info and status
    ''' messages are converted only when present, so a reply without them leaves those members unset
    ''' instead of failing on a null reference or array.
    ''' </summary>
    Private Function BuildResult(ByVal lResult As WSICOMS_Order.Result) As EntityEBSServices.Result
        Dim _Result As New EntityEBSServices.Result

        Try
            If lResult.ExceptionInfo IsNot Nothing Then
                _Result.ExceptionInfo = BuildResultExceptionInfo(lResult.ExceptionInfo)

            End If

            If lResult.StatusMessages IsNot Nothing Then
                _Result.StatusMessages = BuildCsgStatusMessage(lResult.StatusMessages)

            End If

            _Result.ReferenceCode = lResult.ReferenceCode
            _Result.Description = lResult.Description

            _Result.DateTime = lResult.DateTime
            _Result.Source = lResult.Source
            _Result.Server = lResult.Server

            ' Type and ReturnCode are translated by member name, so the two enum sets may number
            ' their members differently. A source value listed in no Case leaves the target member
            ' at its default value.
            Select Case lResult.Type
                Case WSICOMS_Order.ResultType.Failure : _Result.Type = EntityEBSServices.ResultType.Failure
                Case WSICOMS_Order.ResultType.Success : _Result.Type = EntityEBSServices.ResultType.Success
            End Select

            Select Case lResult.ReturnCode
                Case WSICOMS_Order.ResultReturnCode.Critical : _Result.ReturnCode = EntityEBSServices.ResultReturnCode.Critical
                Case WSICOMS_Order.ResultReturnCode.Error : _Result.ReturnCode = EntityEBSServices.ResultReturnCode.Error
                Case WSICOMS_Order.ResultReturnCode.Information : _Result.ReturnCode = EntityEBSServices.ResultReturnCode.Information
                Case WSICOMS_Order.ResultReturnCode.Success : _Result.ReturnCode = EntityEBSServices.ResultReturnCode.Success
                Case WSICOMS_Order.ResultReturnCode.Warning : _Result.ReturnCode = EntityEBSServices.ResultReturnCode.Warning
                Case WSICOMS_Order.ResultReturnCode.Unknown : _Result.ReturnCode = EntityEBSServices.ResultReturnCode.Unknown

            End Select
            Return _Result
        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Copies the four exception details one to one. The argument must not be Nothing, which
    ''' BuildResult ensures by checking before it calls.
    ''' </summary>
    Private Function BuildResultExceptionInfo(ByVal lResultExceptionInfo As WSICOMS_Order.ResultExceptionInfo) As EntityEBSServices.ResultExceptionInfo
        Dim _ResultExceptionInfo As New EntityEBSServices.ResultExceptionInfo
        Try

            _ResultExceptionInfo.Type = lResultExceptionInfo.Type
            _ResultExceptionInfo.Message = lResultExceptionInfo.Message
            _ResultExceptionInfo.StackTrace = lResultExceptionInfo.StackTrace
            _ResultExceptionInfo.Code = lResultExceptionInfo.Code

            Return _ResultExceptionInfo
        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Builds an output array of the same length and copies Code and Message by position. For
    ''' example, three incoming messages give GetUpperBound(0) = 2, so ReDim allocates slots 0 to 2
    ''' and the loop fills each one. An empty input gives upper bound -1, ReDim(-1) yields an empty
    ''' array, and the loop body never runs. A Nothing input throws, and the exception is rethrown.
    ''' </summary>
    Private Function BuildCsgStatusMessage(ByVal lCsgStatusMessage As WSICOMS_Order.CsgStatusMessage()) As EntityEBSServices.CsgStatusMessage()
        Dim _CsgStatusMessage As EntityEBSServices.CsgStatusMessage()
        Dim _counter As Integer
        Try
            ReDim _CsgStatusMessage(lCsgStatusMessage.GetUpperBound(0))
            For _counter = 0 To lCsgStatusMessage.GetUpperBound(0)
                ' Each output element is newly built, so later changes to it do not touch the
                ' proxy's message objects.
                _CsgStatusMessage(_counter) = New EntityEBSServices.CsgStatusMessage
                _CsgStatusMessage(_counter).Code = lCsgStatusMessage(_counter).Code
                _CsgStatusMessage(_counter).Message = lCsgStatusMessage(_counter).Message
            Next

            Return _CsgStatusMessage
        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Copies the account id and converts the work-order list only when the reply carries one. A
    ''' reply without orders leaves OrderInfo unset rather than setting it to an empty array.
    ''' </summary>
    Private Function BuildGetOrdersResult(lGetOrdersResult As WSICOMS_Order.GetOrdersResult) As EntityEBSServices.GetOrdersResult
        Try
            Dim _GetOrdersResult As New EntityEBSServices.GetOrdersResult

            _GetOrdersResult.AccountId = lGetOrdersResult.AccountId
            If lGetOrdersResult.OrderInfo IsNot Nothing Then
                _GetOrdersResult.OrderInfo = BuildWorkOrderInfo(lGetOrdersResult.OrderInfo)
            End If
            Return _GetOrdersResult
        Catch ex As Exception
            Throw ex
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Sizes the output to match the input, so an upper bound of n gives n+1 slots. It then copies
    ''' twelve fields per order by position, so output index i always describes input order i. The
    ''' input array must not be Nothing, because GetUpperBound would throw before any copying.
    ''' </summary>
    Private Function BuildWorkOrderInfo(ByVal lWorkOrderInfo As WSICOMS_Order.WorkOrderInfo()) As EntityEBSServices.WorkOrderInfo()
        Dim _WorkOrderInfo As EntityEBSServices.WorkOrderInfo()
        Dim _counter As Integer
        Try
            ReDim _WorkOrderInfo(lWorkOrderInfo.GetUpperBound(0))
            For _counter = 0 To lWorkOrderInfo.GetUpperBound(0)
                _WorkOrderInfo(_counter).WorkOrderNumber = lWorkOrderInfo(_counter).WorkOrderNumber
                _WorkOrderInfo(_counter).OrderType = lWorkOrderInfo(_counter).OrderType
                _WorkOrderInfo(_counter).OrderStatus = lWorkOrderInfo(_counter).OrderStatus
                _WorkOrderInfo(_counter).CommentLine1 = lWorkOrderInfo(_counter).CommentLine1
                _WorkOrderInfo(_counter).CommentLine2 = lWorkOrderInfo(_counter).CommentLine2
                _WorkOrderInfo(_counter).CommentLine3 = lWorkOrderInfo(_counter).CommentLine3
                _WorkOrderInfo(_counter).ScheduledDate = lWorkOrderInfo(_counter).ScheduledDate
                _WorkOrderInfo(_counter).UserID = lWorkOrderInfo(_counter).UserID
                _WorkOrderInfo(_counter).ReasonCode = lWorkOrderInfo(_counter).ReasonCode
                _WorkOrderInfo(_counter).PrimaryLocatorCode = lWorkOrderInfo(_counter).PrimaryLocatorCode
                _WorkOrderInfo(_counter).SecondaryLocatorCode = lWorkOrderInfo(_counter).SecondaryLocatorCode
                _WorkOrderInfo(_counter).Node = lWorkOrderInfo(_counter).Node
            Next
            Return _WorkOrderInfo
        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Follows the same pattern as BuildWorkOrderInfo but for service lines, copying eleven fields
    ''' per position. An empty input gives an empty output, and a Nothing input throws and is
    ''' rethrown.
    ''' </summary>
    Private Function BuildServiceInfo(ByVal lServiceInfo As WSICOMS_Order.ServiceInfo()) As EntityEBSServices.ServiceInfo()
        Dim _ServiceInfo As EntityEBSServices.ServiceInfo()
        Dim _counter As Integer
        Try
            ReDim _ServiceInfo(lServiceInfo.GetUpperBound(0))
            For _counter = 0 To lServiceInfo.GetUpperBound(0)

                _ServiceInfo(_counter).ServiceCode = lServiceInfo(_counter).ServiceCode
                _ServiceInfo(_counter).ServiceCategoryCode = lServiceInfo(_counter).ServiceCategoryCode
                _ServiceInfo(_counter).WorkOrderOccurCode = lServiceInfo(_counter).WorkOrderOccurCode
                _ServiceInfo(_counter).ShortDescription = lServiceInfo(_counter).ShortDescription
                _ServiceInfo(_counter).LongDescription = lServiceInfo(_counter).LongDescription
                _ServiceInfo(_counter).InitialQuantity = lServiceInfo(_counter).InitialQuantity
                _ServiceInfo(_counter).FinalQuantity = lServiceInfo(_counter).FinalQuantity
                _ServiceInfo(_counter).Amount = lServiceInfo(_counter).Amount
                _ServiceInfo(_counter).Points = lServiceInfo(_counter).Points
                _ServiceInfo(_counter).SalesmanNumber = lServiceInfo(_counter).SalesmanNumber
                _ServiceInfo(_counter).CSRUserID = lServiceInfo(_counter).CSRUserID

            Next
            Return _ServiceInfo
        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function


    ''' <summary>
    ''' Copies the four scheduling values into a new entity object. The argument must be non-null,
    ''' because the first property read would otherwise throw.
    ''' </summary>
    Private Function BuildScheduleInfo(ByVal lScheduleInfo As WSICOMS_Order.ScheduleInfo) As EntityEBSServices.ScheduleInfo
        Dim _ScheduleInfo As New EntityEBSServices.ScheduleInfo

        Try
            _ScheduleInfo.Date = lScheduleInfo.Date
            _ScheduleInfo.Day = lScheduleInfo.Day
            _ScheduleInfo.TimeSlot = lScheduleInfo.TimeSlot
            _ScheduleInfo.Description = lScheduleInfo.Description

            Return _ScheduleInfo
        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function


    ''' <summary>
    ''' Converts the Result of a location-by-phone reply. Of the exception info, only Code and
    ''' Message are carried over, whereas BuildResultExceptionInfo also copies Type and StackTrace.
    ''' </summary>
    Private Function GetResultObj(ByVal objTempResponse As WS_Location.GetLocationByPhoneResponse) As EntityEBSServices.Result
        Dim iCSGStatusMessageUpper As Integer
        Dim objTempResult As EntityEBSServices.Result
        Dim objTempResultExceptionInfo As EntityEBSServices.ResultExceptionInfo
        ' Starts as an empty array with upper bound -1. It is attached to the result only when the
        ' reply has status messages, so otherwise StatusMessages stays unset.
        Dim objCSGStatusMessage(-1) As EntityEBSServices.CsgStatusMessage
        Try
            objTempResult = New EntityEBSServices.Result

            objTempResult.ReferenceCode = objTempResponse.Result.ReferenceCode
            objTempResult.Description = objTempResponse.Result.Description
            objTempResult.DateTime = objTempResponse.Result.DateTime
            objTempResult.Source = objTempResponse.Result.Source
            objTempResult.Server = objTempResponse.Result.Server
            ' Because Option Strict is Off, this assignment converts the proxy enum to the entity
            ' enum through its underlying number. The meaning survives only if both enums number
            ' their members the same way. Type, assigned at the end, is converted the same way.
            objTempResult.ReturnCode = objTempResponse.Result.ReturnCode
            If objTempResponse.Result.ExceptionInfo IsNot Nothing Then
                objTempResultExceptionInfo = New EntityEBSServices.ResultExceptionInfo
                objTempResultExceptionInfo.Code = objTempResponse.Result.ExceptionInfo.Code
                objTempResultExceptionInfo.Message = objTempResponse.Result.ExceptionInfo.Message
                objTempResult.ExceptionInfo = objTempResultExceptionInfo
            End If

            If objTempResponse.Result.StatusMessages IsNot Nothing Then
                ReDim objCSGStatusMessage(objTempResponse.Result.StatusMessages.GetUpperBound(0))
                ' Length - 1 equals GetUpperBound(0) for this zero-based array, so the loop visits
                ' the same indices as the sibling methods. With two messages it runs for 0 and 1.
                For iCSGStatusMessageUpper = 0 To (objTempResponse.Result.StatusMessages.Length) - 1
                    objCSGStatusMessage(iCSGStatusMessageUpper) = New EntityEBSServices.CsgStatusMessage
                    objCSGStatusMessage(iCSGStatusMessageUpper).Code = objTempResponse.Result.StatusMessages(iCSGStatusMessageUpper).Code
                    objCSGStatusMessage(iCSGStatusMessageUpper).Message = objTempResponse.Result.StatusMessages(iCSGStatusMessageUpper).Message
                Next
                objTempResult.StatusMessages = objCSGStatusMessage
            End If

            objTempResult.Type = objTempResponse.Result.Type

            Return objTempResult

        Catch ex As Exception
            Throw ex
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Performs the same conversion as the location overload, but for a serviceability reply.
    ''' Overload resolution picks this version by the argument's response type.
    ''' </summary>
    Private Function GetResultObj(ByVal objTempResponse As WSGetServiceability.GetServiceabilityResponse) As EntityEBSServices.Result
        Dim iCSGStatusMessageUpper As Integer
        Dim objTempResult As EntityEBSServices.Result
        Dim objTempResultExceptionInfo As EntityEBSServices.ResultExceptionInfo
        Dim objCSGStatusMessage(-1) As EntityEBSServices.CsgStatusMessage
        Try
            objTempResult = New EntityEBSServices.Result

            objTempResult.ReferenceCode = objTempResponse.Result.ReferenceCode
            objTempResult.Description = objTempResponse.Result.Description
            objTempResult.DateTime = objTempResponse.Result.DateTime
            objTempResult.Source = objTempResponse.Result.Source
            objTempResult.Server = objTempResponse.Result.Server
            objTempResult.ReturnCode = objTempResponse.Result.ReturnCode
            If objTempResponse.Result.ExceptionInfo IsNot Nothing Then
                objTempResultExceptionInfo = New EntityEBSServices.ResultExceptionInfo
                objTempResultExceptionInfo.Code = objTempResponse.Result.ExceptionInfo.Code
                objTempResultExceptionInfo.Message = objTempResponse.Result.ExceptionInfo.Message
                objTempResult.ExceptionInfo = objTempResultExceptionInfo
            End If

            If objTempResponse.Result.StatusMessages IsNot Nothing Then
                ReDim objCSGStatusMessage(objTempResponse.Result.StatusMessages.GetUpperBound(0))
                For iCSGStatusMessageUpper = 0 To (objTempResponse.Result.StatusMessages.GetUpperBound(0))
                    objCSGStatusMessage(iCSGStatusMessageUpper) = New EntityEBSServices.CsgStatusMessage
                    objCSGStatusMessage(iCSGStatusMessageUpper).Code = objTempResponse.Result.StatusMessages(iCSGStatusMessageUpper).Code
                    objCSGStatusMessage(iCSGStatusMessageUpper).Message = objTempResponse.Result.StatusMessages(iCSGStatusMessageUpper).Message
                Next
                objTempResult.StatusMessages = objCSGStatusMessage
            End If

            objTempResult.Type = objTempResponse.Result.Type

            Return objTempResult

        Catch ex As Exception
            Throw ex
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Performs the same conversion for a customer-order-criteria reply. It carries its own name
    ''' instead of being another GetResultObj overload.
    ''' </summary>
    Private Function GetCustomerOrderCriteriaResultObj(ByVal objTempResponse As WS_CustomerOrderCriteria.GetCustomerOrderCriteriaResponse) As EntityEBSServices.Result
        Dim iCSGStatusMessageUpper As Integer
        Dim objTempResult As EntityEBSServices.Result
        Dim objTempResultExceptionInfo As EntityEBSServices.ResultExceptionInfo
        Dim objCSGStatusMessage(-1) As EntityEBSServices.CsgStatusMessage
        Try
            objTempResult = New EntityEBSServices.Result

            objTempResult.ReferenceCode = objTempResponse.Result.ReferenceCode
            objTempResult.Description = objTempResponse.Result.Description
            objTempResult.DateTime = objTempResponse.Result.DateTime
            objTempResult.Source = objTempResponse.Result.Source
            objTempResult.Server = objTempResponse.Result.Server
            objTempResult.ReturnCode = objTempResponse.Result.ReturnCode
            If objTempResponse.Result.ExceptionInfo IsNot Nothing Then
                objTempResultExceptionInfo = New EntityEBSServices.ResultExceptionInfo
                objTempResultExceptionInfo.Code = objTempResponse.Result.ExceptionInfo.Code
                objTempResultExceptionInfo.Message = objTempResponse.Result.ExceptionInfo.Message
                objTempResult.ExceptionInfo = objTempResultExceptionInfo
            End If

            If objTempResponse.Result.StatusMessages IsNot Nothing Then
                ReDim objCSGStatusMessage(objTempResponse.Result.StatusMessages.GetUpperBound(0))
                For iCSGStatusMessageUpper = 0 To (objTempResponse.Result.StatusMessages.GetUpperBound(0))
                    objCSGStatusMessage(iCSGStatusMessageUpper) = New EntityEBSServices.CsgStatusMessage
                    objCSGStatusMessage(iCSGStatusMessageUpper).Code = objTempResponse.Result.StatusMessages(iCSGStatusMessageUpper).Code
                    objCSGStatusMessage(iCSGStatusMessageUpper).Message = objTempResponse.Result.StatusMessages(iCSGStatusMessageUpper).Message
                Next
                objTempResult.StatusMessages = objCSGStatusMessage
            End If

            objTempResult.Type = objTempResponse.Result.Type

            Return objTempResult

        Catch ex As Exception
            Throw ex
        Finally

        End Try

    End Function
#End Region

    ''' <summary>
    ''' Sends an ELOA/TPV inquiry and maps its reply. Every failure is caught, including a bad cast,
    ''' missing configuration, transport errors and a non-success return code. Failures are reported
    ''' through Exception, ExceptionMessage and ExceptionStackTrace on the returned object rather
    ''' than thrown, so callers must check the Exception flag.
    ''' </summary>
    Public Overrides Function GetELOA(ByVal obj As IProviderParameters) As IProviderResults
        Dim lWS_PortalRequest_ELOA As New WS_ELOA.GetTPVRequest
        Dim lWS_PortalResponse_ELOA As New WS_ELOA.GetTPVResponse
        Dim lAppObj As HttpContext
        Dim _Result As New EntityEBSServices.GetELOAResponse
        Dim lGetELOARequest As EntityEBSServices.GetELOARequest
        Dim _Credentials As NetworkCredential
        Try
            ' When obj is Nothing, the request is still sent, with every field at its default.
            ' CType throws InvalidCastException if obj is some other parameter type, and that
            ' exception lands in the Catch.
            If Not obj Is Nothing Then
                lGetELOARequest = CType(obj, EntityEBSServices.GetELOARequest)
                lWS_PortalRequest_ELOA.AffiliateID = lGetELOARequest.AffiliateID
                lWS_PortalRequest_ELOA.AffiliateName = lGetELOARequest.AffiliateName
                lWS_PortalRequest_ELOA.AffiliateType = lGetELOARequest.AffiliateType
                lWS_PortalRequest_ELOA.DecisionMaker = lGetELOARequest.DecisionMaker
                lWS_PortalRequest_ELOA.DNIS = lGetELOARequest.DNIS
                lWS_PortalRequest_ELOA.E911 = lGetELOARequest.E911
                lWS_PortalRequest_ELOA.ELOAName = lGetELOARequest.ELOAName
                lWS_PortalRequest_ELOA.FirstName = lGetELOARequest.FirstName
                lWS_PortalRequest_ELOA.LastName = lGetELOARequest.LastName
                lWS_PortalRequest_ELOA.Local = lGetELOARequest.Local
                lWS_PortalRequest_ELOA.LocalToll = lGetELOARequest.LocalToll
                lWS_PortalRequest_ELOA.LongDistance = lGetELOARequest.LongDistance
                lWS_PortalRequest_ELOA.Password = lGetELOARequest.Password
                lWS_PortalRequest_ELOA.ReasonCode = lGetELOARequest.ReasonCode
                lWS_PortalRequest_ELOA.SecurityType = lGetELOARequest.SecurityType
                lWS_PortalRequest_ELOA.SecurityValue = lGetELOARequest.SecurityValue
                lWS_PortalRequest_ELOA.Status = lGetELOARequest.Status
                lWS_PortalRequest_ELOA.TelephoneNbr = lGetELOARequest.TelephoneNbr
                lWS_PortalRequest_ELOA.UserID = lGetELOARequest.UserID
                lWS_PortalRequest_ELOA.Version = lGetELOARequest.Version
                lWS_PortalRequest_ELOA.WTNs = lGetELOARequest.WTNs


            End If

            ' The endpoint and credentials come from ASP.NET application state, so this call needs
            ' a current HttpContext. When HttpContext.Current is Nothing, the lookup throws into
            ' the Catch. The Uri constructor likewise rejects a missing or malformed URL.
            lAppObj = HttpContext.Current
            wsELOA = New WS_ELOA.EBSTPVServicePort
            Dim uri As New Uri(CStr(lAppObj.Application.Item("EBSSERVICESPROVIDER_ELOAWEBSERVICE.URL")))
            wsELOA.Url = uri.AbsoluteUri

            wsELOA.PreAuthenticate = True
            ' Credentials are attached only when the configured flag converts to True. In that
            ' case the user and password entries must exist, because calling ToString on a missing
            ' entry throws.
            If CBool(lAppObj.Application.Item("EBSSERVICESPROVIDER_ELOAWEBSERVICE.AUTHENTICATIONREQUIRED")) Then
                wsELOA.UseDefaultCredentials = False
                _Credentials = New NetworkCredential(lAppObj.Application.Item("EBSSERVICESPROVIDER_ELOAWEBSERVICE.USER").ToString(), lAppObj.Application.Item("EBSSERVICESPROVIDER_ELOAWEBSERVICE.PASSWORD").ToString())

                ' The Basic credential is stored in the class's Credentials member as well as
                ' given to the proxy, so it stays on this instance after the call.
                Credentials = _Credentials.GetCredential(uri, "Basic")
                wsELOA.Credentials = Credentials

            End If
            lWS_PortalResponse_ELOA = wsELOA.GetVoiceLogInquiry(lWS_PortalRequest_ELOA)

            ' These three guards run in order: no response, no Result, then a return code other
            ' than Success. The last guard raises an exception whose message is the code's name,
            ' for example "Error", and that text becomes ExceptionMessage.
            If lWS_PortalResponse_ELOA Is Nothing Then Throw New Exception("Web service did not return any data")
            If lWS_PortalResponse_ELOA.Result Is Nothing Then Throw New Exception("Web service did not return any data")
            If lWS_PortalResponse_ELOA.Result.ReturnCode <> WS_ELOA.ResultReturnCode.Success Then Throw New Exception(lWS_PortalResponse_ELOA.Result.ReturnCode.ToString)

            ' TPVResponse is read without a null check. If the reply lacks it, the resulting
            ' NullReferenceException is reported through the Catch.
            _Result.TPVResponse = New EntityEBSServices.TPVResponse
            _Result.TPVResponse.ReasonCode = lWS_PortalResponse_ELOA.TPVResponse.ReasonCode
            _Result.TPVResponse.ReasonDescription = lWS_PortalResponse_ELOA.TPVResponse.ReasonDescription
            _Result.TPVResponse.Status = lWS_PortalResponse_ELOA.TPVResponse.Status
            _Result.TPVResponse.TelephoneNbr = lWS_PortalResponse_ELOA.TPVResponse.TelephoneNbr
            _Result.TPVResponse.TransactionID = lWS_PortalResponse_ELOA.TPVResponse.TransactionID
            If Not lWS_PortalResponse_ELOA.Result Is Nothing Then
                _Result.Result = GetResultObj_ELOA(lWS_PortalResponse_ELOA)
            End If


            Return _Result
        Catch ex As Exception
            ' Fields copied before the failure stay in the returned object, next to the exception
            ' details.
            If _Result Is Nothing Then _Result = New EntityEBSServices.GetELOAResponse
            _Result.Exception = True
            _Result.ExceptionMessage = ex.Message
            _Result.ExceptionStackTrace = ex.StackTrace
            Return _Result
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Converts the ELOA reply's Result the same way GetResultObj does. It copies only Code and
    ''' Message of the exception info, and converts ReturnCode and Type by underlying number.
    ''' </summary>
    Private Function GetResultObj_ELOA(ByVal objTempResponse As WS_ELOA.GetTPVResponse) As EntityEBSServices.Result
        Dim iCSGStatusMessageUpper As Integer
        Dim objTempResult As EntityEBSServices.Result
        Dim objTempResultExceptionInfo As EntityEBSServices.ResultExceptionInfo
        Dim objCSGStatusMessage(-1) As EntityEBSServices.CsgStatusMessage
        Try
            objTempResult = New EntityEBSServices.Result

            objTempResult.ReferenceCode = objTempResponse.Result.ReferenceCode
            objTempResult.Description = objTempResponse.Result.Description
            objTempResult.DateTime = objTempResponse.Result.DateTime
            objTempResult.Source = objTempResponse.Result.Source
            objTempResult.Server = objTempResponse.Result.Server
            objTempResult.ReturnCode = objTempResponse.Result.ReturnCode
            If objTempResponse.Result.ExceptionInfo IsNot Nothing Then
                objTempResultExceptionInfo = New EntityEBSServices.ResultExceptionInfo
                objTempResultExceptionInfo.Code = objTempResponse.Result.ExceptionInfo.Code
                objTempResultExceptionInfo.Message = objTempResponse.Result.ExceptionInfo.Message
                objTempResult.ExceptionInfo = objTempResultExceptionInfo
            End If

            ' Status messages are mapped index by index. When the reply has none, StatusMessages
            ' stays unset instead of becoming an empty array.
            If objTempResponse.Result.StatusMessages IsNot Nothing Then
                ReDim objCSGStatusMessage(objTempResponse.Result.StatusMessages.GetUpperBound(0))
                For iCSGStatusMessageUpper = 0 To (objTempResponse.Result.StatusMessages.GetUpperBound(0))
                    objCSGStatusMessage(iCSGStatusMessageUpper) = New EntityEBSServices.CsgStatusMessage
                    objCSGStatusMessage(iCSGStatusMessageUpper).Code = objTempResponse.Result.StatusMessages(iCSGStatusMessageUpper).Code
                    objCSGStatusMessage(iCSGStatusMessageUpper).Message = objTempResponse.Result.StatusMessages(iCSGStatusMessageUpper).Message
                Next
                objTempResult.StatusMessages = objCSGStatusMessage
            End If

            objTempResult.Type = objTempResponse.Result.Type

            Return objTempResult

        Catch ex As Exception
            Throw ex
        Finally

        End Try

    End Function

End Class
