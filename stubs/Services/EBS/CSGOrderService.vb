Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Web.Services.Description
Imports System.Xml.Serialization
Imports EBSServicesProvider.WSCSG_Order

''' <summary>
''' Stand-in for the CSG order service (OrderService) that EBSServicesProvider calls through its
''' WSCSG_Order proxy, with that proxy's types, namespace and SOAP action. A plain stand-in: the
''' orders of App_Data/ebs.xml of the customer's CSG accounts, in the status asked for.
''' </summary>
Namespace EBS

    <WebService([Namespace]:=CSGOrderService.Ns), WebServiceBinding(Name:="OrderService", [Namespace]:=CSGOrderService.Ns)>
    Public Class CSGOrderService
        Inherits WebService

        Public Const Ns As String = "http://rennotor.com/enterprise/billing/csg/orders"

        <WebMethod(), SoapDocumentMethod(Ns & ":getOrdersIn", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function GetOrders(<XmlElement([Namespace]:=Ns)> ByVal GetOrdersRequest As GetOrdersRequest) As <XmlElement("GetOrdersResponse", [Namespace]:=Ns)> GetOrdersResponse
            Dim r As GetOrdersRequest = GetOrdersRequest
            Dim data As XElement = EBSData.Data()
            Dim orders = From o In data.<Order>, a In data.<Account>
                         Where o.@Account = a.@Id AndAlso a.@System = "CSG" AndAlso a.@CustomerId = r.CustomerId AndAlso (r.OrderStatus = GetOrdersOrderStatus.NotSpecified OrElse o.@Status = r.OrderStatus.ToString())
                         Select New OrderInfo With {.CustomerId = a.@CustomerId, .FirstName = a.@First, .LastName = a.@Last, .LocationId = a.@Id, .AddressLine1 = a.@Line1, .City = a.@City,
                             .State = a.@State, .Zip = a.@Zip, .OrderId = o.@Id, .DueDate = o.@Due, .OrderStatus = [Enum].Parse(GetType(GetOrdersOrderStatus), o.@Status), .OrderStatusSpecified = True,
                             .Items = {New OrderInfoItem With {.Code = o.@Code, .CodeDescription = o.@Description}}}
            If Not orders.Any() Then Return New GetOrdersResponse With {.Result = EBSData.NewResult(Of Result)(ResultReturnCode.NoDataFound, "No orders for customer " & r.CustomerId)}
            Return New GetOrdersResponse With {.Result = EBSData.NewResult(Of Result)(ResultReturnCode.Success, orders.Count() & " order(s)"), .GetOrdersResult = orders.ToArray()}
        End Function
    End Class
End Namespace
