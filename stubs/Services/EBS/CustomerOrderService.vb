Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Web.Services.Description
Imports System.Xml.Serialization
Imports EBSServicesProvider.WS_CustomerOrderCriteria

''' <summary>
''' Stand-in for the customer order criteria service (CustomerOrderService) that
''' EBSServicesProvider calls through its WS_CustomerOrderCriteria proxy, with that proxy's
''' types, namespace and SOAP action: the house of the account of App_Data/ebs.xml found by account
''' (house) or by name and phone, with the account as its current resident, its balance and orders,
''' and the lines of business of its orders.
''' </summary>
Namespace EBS

    <WebService([Namespace]:=CustomerOrderService.Ns), WebServiceBinding(Name:="CustomerOrderService", [Namespace]:=CustomerOrderService.Ns)>
    Public Class CustomerOrderService
        Inherits WebService

        Public Const Ns As String = "http://orders.example/enterprise/orderservices/customerorders"

        <WebMethod(), SoapDocumentMethod(Ns & ":getCustomerOrderCriteriaIn", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function GetCustomerOrderCriteria(<XmlElement([Namespace]:=Ns)> ByVal GetCustomerOrderCriteriaRequest As GetCustomerOrderCriteriaRequest) As <XmlElement("GetCustomerOrderCriteriaResponse", [Namespace]:=Ns)> GetCustomerOrderCriteriaResponse
            Dim item As Object = GetCustomerOrderCriteriaRequest.Criteria.Item
            Dim a As XElement, current As Boolean = True
            If TypeOf item Is CustomerOrderCriteriaHouse Then
                a = EBSData.Account(If(item.AccountID, item.HouseRef))
                current = item.OccupantStatus <> CustomerOrderCriteriaHouseOccupantStatus.Previous
            Else
                a = EBSData.Data().<Account>.FirstOrDefault(Function(x) x.@Phone = item.PhoneNumber AndAlso String.Equals(x.@Last, item.LastName, StringComparison.OrdinalIgnoreCase))
            End If
            If a Is Nothing Then Return New GetCustomerOrderCriteriaResponse With {.Result = EBSData.NewResult(Of Result)(ResultReturnCode.NoDataFound, "No house matches the criteria.")}
            Dim orders = EBSData.Data().<Order>.Where(Function(o) o.@Account = a.@Id)
            Dim resident As New GetCustomerOrderCriteriaResponseHouseResident With {.AccountID = a.@Id, .CustomerID = a.@CustomerId, .FirstName = a.@First, .LastName = a.@Last,
                .PhoneNumber = a.@Phone, .CurrentResident = "Y",
                .AccountsRecievable = {New GetCustomerOrderCriteriaResponseHouseResidentAccountsRecievable With {.CurrentBalance = CDec(a.@Balance),
                    .Delinquency = New GetCustomerOrderCriteriaResponseHouseResidentAccountsRecievableDelinquency With {.Status = "Current"}}},
                .Order = orders.Select(Function(o) New GetCustomerOrderCriteriaResponseHouseResidentOrder With {.ID = o.@Id, .Status = o.@Status, .TypeDescription = o.@Class}).ToArray()}
            Return New GetCustomerOrderCriteriaResponse With {.Result = EBSData.NewResult(Of Result)(ResultReturnCode.Success, a.@Id),
                .House = {New GetCustomerOrderCriteriaResponseHouse With {.HouseRef = a.@Id, .AddressLine1 = a.@Line1, .City = a.@City, .State = a.@State, .Zip = a.@Zip, .Zip4 = a.@Zip4,
                    .BillingSystem = a.@System, .Resident = If(current, {resident}, Nothing),
                    .LOB = orders.Select(Function(o) New GetCustomerOrderCriteriaResponseHouseLOB With {.Code = o.@Code, .Description = o.@Description, .Status = o.@Status}).ToArray()}}}
        End Function
    End Class
End Namespace
