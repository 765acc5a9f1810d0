Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Web.Services.Description
Imports System.Xml.Serialization
Imports EBSServicesProvider.WS_DataService

''' <summary>
''' Stand-in for the data service (DataService) that EBSServicesProvider calls through its
''' WS_DataService proxy, with that proxy's types, namespace and SOAP action. It answers the three
''' queries the provider runs from their parameters and the accounts of App_Data/ebs.xml, as a
''' DataSet's XML: a customer's transferred CSG accounts (ACCOUNTID), the CSG accounts an ICOMS
''' account moved to (NEW_ACCOUNT, CTI) and the ICOMS account a CSG account came from (ICOMS_ACCOUNT).
''' </summary>
Namespace EBS

    <WebService([Namespace]:=DataService.Ns), WebServiceBinding(Name:="DataService", [Namespace]:=DataService.Ns)>
    Public Class DataService
        Inherits WebService

        Public Const Ns As String = "http://telecom.example/enterprise/dataservice"

        <WebMethod(), SoapDocumentMethod(Ns & ":getDataIn", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function GetData(<XmlElement([Namespace]:=Ns)> ByVal GetDataRequest As GetDataRequest) As <XmlElement("GetDataResponse", [Namespace]:=Ns)> GetDataResponse
            Dim value As String = GetDataRequest.DBParameters.First().DBValue
            Dim accounts = EBSData.Data().<Account>
            Dim table As New DataTable("Table")
            Select Case GetDataRequest.ProcedureName
                Case "uspGetCSGTransferedAccounts"
                    table.Columns.Add("ACCOUNTID")
                    For Each a In accounts.Where(Function(x) x.@System = "CSG" AndAlso x.@CustomerId = value) : table.Rows.Add(a.@Id) : Next
                Case "alrano.sp_get_acct_xref"
                    table.Columns.Add("NEW_ACCOUNT") : table.Columns.Add("CTI")
                    For Each a In accounts.Where(Function(x) x.@IcomsAccount = value) : table.Rows.Add(a.@Id, "VIDEO") : Next
                Case "uspGetICOMSAccountFromCsgAccount"
                    table.Columns.Add("ICOMS_ACCOUNT")
                    For Each a In accounts.Where(Function(x) x.@Id = value AndAlso x.@IcomsAccount IsNot Nothing) : table.Rows.Add(a.@IcomsAccount) : Next
                Case Else
                    Return New GetDataResponse With {.Result = EBSData.NewResult(Of Result)(ResultReturnCode.BusinessRuleNotMet, "Unknown procedure " & GetDataRequest.ProcedureName)}
            End Select
            If table.Rows.Count = 0 Then Return New GetDataResponse With {.Result = EBSData.NewResult(Of Result)(ResultReturnCode.NoDataFound, "No rows for " & value)}
            Dim ds As New DataSet()
            ds.Tables.Add(table)
            Return New GetDataResponse With {.Data = ds.GetXml(), .Result = EBSData.NewResult(Of Result)(ResultReturnCode.Success, table.Rows.Count & " row(s)")}
        End Function
    End Class
End Namespace
