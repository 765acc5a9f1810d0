Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Web.Services.Description
Imports System.Xml.Serialization
Imports EBSServicesProvider.WSICOMS_Order

''' <summary>
''' Stand-in for the ICOMS order service (OrderService) that EBSServicesProvider calls through
''' its WSICOMS_Order proxy, with that proxy's types, namespace and SOAP action. A plain stand-in:
''' the work orders of App_Data/ebs.xml of the ICOMS account, or the one work order asked for.
''' </summary>
Namespace EBS

    <WebService([Namespace]:=ICOMSOrderService.Ns), WebServiceBinding(Name:="OrderService", [Namespace]:=ICOMSOrderService.Ns)>
    Public Class ICOMSOrderService
        Inherits WebService

        Public Const Ns As String = "http://provider.example/enterprise/billing/icoms/orders"

        <WebMethod(), SoapDocumentMethod(Ns & ":getOrdersIn", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function GetOrders(<XmlElement([Namespace]:=Ns)> ByVal GetOrdersRequest As GetOrdersRequest) As <XmlElement("GetOrdersResponse", [Namespace]:=Ns)> GetOrdersResponse
            Dim r As GetOrdersRequest = GetOrdersRequest
            Dim orders = EBSData.Data().<Order>.Where(Function(o) o.@Account = r.AccountId AndAlso (String.IsNullOrEmpty(r.WorkOrderNumber) OrElse o.@Id = r.WorkOrderNumber)).ToList()
            If orders.Count = 0 Then Return New GetOrdersResponse With {.Result = EBSData.NewResult(Of Result)(ResultReturnCode.NoDataFound, "No work orders for account " & r.AccountId)}
            Return New GetOrdersResponse With {.Result = EBSData.NewResult(Of Result)(ResultReturnCode.Success, orders.Count & " work order(s)"),
                .GetOrdersResult = New GetOrdersResult With {.AccountId = r.AccountId, .OrderInfo = orders.Select(Function(o) New WorkOrderInfo With {.AccountID = r.AccountId, .WorkOrderNumber = o.@Id,
                    .OrderType = o.@Class, .OrderStatus = o.@Status, .ScheduledDate = o.@Due, .ServiceInfo = {New ServiceInfo With {.ServiceCode = o.@Code, .ShortDescription = o.@Description}}}).ToArray()}}
        End Function
    End Class
End Namespace
