Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Web.Services.Description
Imports System.Xml.Serialization
Imports EBSServicesProvider.WS_Customer

''' <summary>
''' Stand-in for the CSG customer service (CustomerService) that EBSServicesProvider calls
''' through its WS_Customer proxy, with that proxy's types, namespace and SOAP actions. A plain
''' stand-in: the customer of the CSG accounts of App_Data/ebs.xml, and its custom fields, which
''' UpdateCustomField sets in memory (field 4 is the customer's security code).
''' </summary>
Namespace EBS

    <WebService([Namespace]:=CustomerService.Ns), WebServiceBinding(Name:="CustomerService", [Namespace]:=CustomerService.Ns)>
    Public Class CustomerService
        Inherits WebService

        Public Const Ns As String = "http://billing-provider.example/enterprise/billing/csg/customers"

        ''' <summary>The custom field holding the customer's CPNI security code.</summary>
        Private Const SecurityCodeField As String = "4"

        Private Shared Function Fields(ByVal customerId As String) As customField()
            SyncLock EBSData.CustomFields
                If Not EBSData.CustomFields.ContainsKey(customerId) Then Return New customField() {}
                Return EBSData.CustomFields(customerId).Select(Function(f) New customField With {.Index = f.Key, .Value = f.Value}).ToArray()
            End SyncLock
        End Function

        <WebMethod(), SoapDocumentMethod(Ns & ":getCustomerIn", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function GetCustomer(<XmlElement([Namespace]:=Ns)> ByVal GetCustomerRequest As GetCustomerRequest) As <XmlElement("GetCustomerResponse", [Namespace]:=Ns)> GetCustomerResponse
            Dim a As XElement = EBSData.AccountBy("CustomerId", GetCustomerRequest.CustomerID)
            If a Is Nothing Then Return New GetCustomerResponse With {.Result = EBSData.NewResult(Of Result)(ResultReturnCode.NoDataFound, "Customer " & GetCustomerRequest.CustomerID & " was not found.")}
            Return New GetCustomerResponse With {.Result = EBSData.NewResult(Of Result)(ResultReturnCode.Success, a.@CustomerId), .CustomerID = a.@CustomerId, .Status = "Active",
                .Name = New nameA With {.Items = {a.@First, a.@Last}, .ItemsElementName = {ItemsChoiceType.FirstName, ItemsChoiceType.LastName}},
                .Phone = New phoneUpdate With {.Home = a.@Phone}, .Address = New address With {.Line1 = a.@Line1, .City = a.@City, .State = a.@State, .PostalCode = a.@Zip},
                .Balance = New GetCustomerResponseBalance With {.Current = CDec(a.@Balance)}, .CustomField = Fields(a.@CustomerId),
                .SecurityCode = Fields(a.@CustomerId).Where(Function(f) f.Index = SecurityCodeField).Select(Function(f) f.Value).FirstOrDefault(),
                .AccountCount = CStr(EBSData.Data().<Account>.Count(Function(x) x.@CustomerId = a.@CustomerId))}
        End Function

        <WebMethod(), SoapDocumentMethod(Ns & ":updateCustomFieldIn", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function UpdateCustomField(<XmlElement([Namespace]:=Ns)> ByVal UpdateCustomFieldRequest As UpdateCustomFieldRequest) As <XmlElement("UpdateCustomFieldResponse", [Namespace]:=Ns)> UpdateCustomFieldResponse
            Dim r As UpdateCustomFieldRequest = UpdateCustomFieldRequest
            If EBSData.AccountBy("CustomerId", r.CustomerID) Is Nothing Then Return New UpdateCustomFieldResponse With {.Result = EBSData.NewResult(Of Result)(ResultReturnCode.NoDataFound, "Customer " & r.CustomerID & " was not found.")}
            SyncLock EBSData.CustomFields
                If Not EBSData.CustomFields.ContainsKey(r.CustomerID) Then EBSData.CustomFields(r.CustomerID) = New Dictionary(Of String, String)
                EBSData.CustomFields(r.CustomerID)(r.CustomField.Index) = r.CustomField.Value
            End SyncLock
            Return New UpdateCustomFieldResponse With {.Result = EBSData.NewResult(Of Result)(ResultReturnCode.Success, "Updated"), .CustomerID = r.CustomerID, .CustomField = Fields(r.CustomerID)}
        End Function
    End Class
End Namespace
