Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Web.Services.Description
Imports System.Xml.Serialization
Imports EBSServicesProvider.WS_Telephony

''' <summary>
''' Stand-in for the LERG service (LergService) that EBSServicesProvider calls through its
''' WS_Telephony proxy, with that proxy's types, namespaces and SOAP action: the LERG 6 blocks of
''' App_Data/ebs.xml for the NPA and, when given, the NXX.
''' </summary>
Namespace EBS

    <WebService([Namespace]:=LergService.Ns), WebServiceBinding(Name:="LergService", [Namespace]:=LergService.Ns)>
    Public Class LergService
        Inherits WebService

        Public Const Ns As String = "http://telco.example/enterprise/telephony/lerg"

        <WebMethod(), SoapDocumentMethod(Ns & ":getLerg6ByNpaNxxIn", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function GetLerg6ByNpaNxx(<XmlElement([Namespace]:="http://telco.example/enterprise/telephony")> ByVal GetLerg6ByNpaNxxRequest As GetLerg6ByNpaNxxRequest) As <XmlElement("GetLerg6ByNpaNxxResponse", [Namespace]:=Ns)> GetLerg6ByNpaNxxResponse
            Dim r As GetLerg6ByNpaNxxRequest = GetLerg6ByNpaNxxRequest
            Dim items = EBSData.Data().<Lerg>.Where(Function(l) CInt(l.@Npa) = r.NPA AndAlso (Not r.NXX.HasValue OrElse CInt(l.@Nxx) = r.NXX.Value)).ToList()
            If items.Count = 0 Then Return New GetLerg6ByNpaNxxResponse With {.Result = EBSData.NewResult(Of Result)(ResultReturnCode.NoDataFound, "No LERG block for " & r.NPA & "-" & r.NXX)}
            Return New GetLerg6ByNpaNxxResponse With {.Result = EBSData.NewResult(Of Result)(ResultReturnCode.Success, items.Count & " block(s)"),
                .LergItems = items.Select(Function(l) New LergItem With {.NPA = CInt(l.@Npa), .NXX = CInt(l.@Nxx), .Lata = l.@Lata, .Lata_Name = l.@LataName, .OCN = l.@Ocn,
                    .LOC_NAME = l.@Locality, .LOC_COUNTY = l.@County, .LOC_STATE = l.@State, .RC_ABBRE = l.@RateCenter, .Portable = l.@Portable, .LINE_FR = CInt(l.@LineFrom), .LINE_TO = CInt(l.@LineTo), .Status = "A"}).ToArray()}
        End Function
    End Class
End Namespace
