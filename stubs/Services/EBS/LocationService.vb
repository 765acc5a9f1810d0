Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Web.Services.Description
Imports System.Xml.Serialization
Imports EBSServicesProvider.WS_Location

''' <summary>
''' Stand-in for the location-by-phone service (LocationServiceSchema) that
''' EBSServicesProvider calls through its WS_Location proxy, with that proxy's types, namespace
''' and SOAP action: the address of the account of App_Data/ebs.xml with that telephone number.
''' </summary>
Namespace EBS

    <WebService([Namespace]:=LocationService.Ns), WebServiceBinding(Name:="LocationServiceSchema", [Namespace]:=LocationService.Ns)>
    Public Class LocationService
        Inherits WebService

        Public Const Ns As String = "http://telco.example/enterprise/VeriSignServices"

        <WebMethod(), SoapDocumentMethod(Ns & ":getLocationByPhoneIn", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function GetLocationByPhone(<XmlElement([Namespace]:=Ns)> ByVal GetLocationByPhoneRequest As GetLocationByPhoneRequest) As <XmlElement("GetLocationByPhoneResponse", [Namespace]:=Ns)> GetLocationByPhoneResponse
            Dim phone As String = GetLocationByPhoneRequest.Telephone
            Dim a As XElement = EBSData.AccountBy("Phone", phone)
            If a Is Nothing Then Return New GetLocationByPhoneResponse With {.Telephone = phone, .Result = EBSData.NewResult(Of Result)(ResultReturnCode.NoDataFound, "No location for " & phone)}
            Return New GetLocationByPhoneResponse With {.Telephone = phone, .Result = EBSData.NewResult(Of Result)(ResultReturnCode.Success, a.@City),
                .LocationDetails = New LocationDetails With {.Address1 = a.@Line1, .City = a.@City, .State = a.@State, .Zip = a.@Zip}}
        End Function
    End Class
End Namespace
