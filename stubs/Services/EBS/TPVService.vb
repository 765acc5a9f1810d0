Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Web.Services.Description
Imports System.Xml.Serialization
Imports EBSServicesProvider.WS_ELOA

''' <summary>
''' Stand-in for the third-party verification (voice log inquiry) service (EBSTPVService) that
''' EBSServicesProvider calls through its WS_ELOA proxy, with that proxy's types, namespace and
''' SOAP action: the order is verified when the account of App_Data/ebs.xml at the telephone number
''' is in the name given.
''' </summary>
Namespace EBS

    <WebService([Namespace]:=TPVService.Ns), WebServiceBinding(Name:="EBSTPVService", [Namespace]:=TPVService.Ns)>
    Public Class TPVService
        Inherits WebService

        Public Const Ns As String = "http://telecom.example/enterprise/TPV"

        <WebMethod(), SoapDocumentMethod(Ns & ":getTPVIn", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function GetVoiceLogInquiry(<XmlElement([Namespace]:=Ns)> ByVal GetTPVRequest As GetTPVRequest) As <XmlElement("GetTPVResponse", [Namespace]:=Ns)> GetTPVResponse
            Dim r As GetTPVRequest = GetTPVRequest
            Dim a As XElement = EBSData.AccountBy("Phone", r.TelephoneNbr)
            Dim tpv As New TPVResponse With {.TelephoneNbr = r.TelephoneNbr, .TransactionID = Guid.NewGuid().ToString("N").Substring(0, 16)}
            If a Is Nothing Then
                tpv.Status = "Not Verified" : tpv.ReasonCode = "02" : tpv.ReasonDescription = "No customer at this telephone number"
            ElseIf String.Equals(a.@First, r.FirstName, StringComparison.OrdinalIgnoreCase) AndAlso String.Equals(a.@Last, r.LastName, StringComparison.OrdinalIgnoreCase) Then
                tpv.Status = "Verified" : tpv.ReasonCode = "00" : tpv.ReasonDescription = "Customer verified"
            Else
                tpv.Status = "Not Verified" : tpv.ReasonCode = "01" : tpv.ReasonDescription = "Name does not match the customer at this telephone number"
            End If
            Return New GetTPVResponse With {.TPVResponse = tpv, .Result = EBSData.NewResult(Of Result)(ResultReturnCode.Success, tpv.Status)}
        End Function
    End Class
End Namespace
