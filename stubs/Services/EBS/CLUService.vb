Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Web.Services.Description
Imports System.Xml.Serialization
Imports EBSServicesProvider.WSCLU

''' <summary>
''' Stand-in for the channel lineup service (CLUService) that EBSServicesProvider calls through
''' its WSCLU proxy, with that proxy's types, namespace and SOAP actions. Lineups come from
''' App_Data/ebs.xml: by system code and FTA, or by the zip they serve; a service level name keeps
''' the channels up to that level.
''' </summary>
Namespace EBS

    <WebService([Namespace]:=CLUService.Ns), WebServiceBinding(Name:="CLUService", [Namespace]:=CLUService.Ns)>
    Public Class CLUService
        Inherits WebService

        Public Const Ns As String = "http://talravio/enterprise/CLU"
        Private Shared ReadOnly Levels As String() = {"Basic", "Expanded", "Digital"}

        <WebMethod(), SoapDocumentMethod(Ns & ":getLineupBySystemFTAIn", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function GetLineupBySystemFTA(<XmlElement([Namespace]:=Ns)> ByVal GetLineupBySystemFTARequest As GetLineupBySystemFTARequest) As <XmlElement("LineupResponse", [Namespace]:=Ns)> LineupResponse
            Dim s As SystemInfo = GetLineupBySystemFTARequest.SystemInfo
            Return Answer(EBSData.Data().<Lineup>.FirstOrDefault(Function(l) l.@SystemCode = s.SystemCode AndAlso l.@Fta = s.FTA), s.ServiceLevelName)
        End Function

        <WebMethod(), SoapDocumentMethod(Ns & ":getLineupByIDIn", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function GetLineupByID(<XmlElement([Namespace]:=Ns)> ByVal GetLineupByIDRequest As GetLineupByIDRequest) As <XmlElement("LineupResponse", [Namespace]:=Ns)> LineupResponse
            Return GetLineupBySystemFTA(New GetLineupBySystemFTARequest With {.SystemInfo = GetLineupByIDRequest.SystemInfo})
        End Function

        <WebMethod(), SoapDocumentMethod(Ns & ":getLineupByZipZip4In", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function GetLineupByZipZip4(<XmlElement([Namespace]:=Ns)> ByVal GetLineupByZipZip4Request As GetLineupByZipZip4Request) As <XmlElement("LineupResponse", [Namespace]:=Ns)> LineupResponse
            Dim z As ZipInfo = GetLineupByZipZip4Request.ZipInfo
            Return Answer(EBSData.Data().<Lineup>.FirstOrDefault(Function(l) l.<Zip>.Any(Function(x) x.@Code = z.Zip)), z.ServiceLevelName)
        End Function

        Private Function Answer(ByVal lineup As XElement, ByVal level As String) As LineupResponse
            If lineup Is Nothing Then Return New LineupResponse With {.Result = EBSData.NewResult(Of Result)(ResultReturnCode.NoDataFound, "No lineup serves this system or zip.")}
            Dim upTo As Integer = If(String.IsNullOrEmpty(level), Levels.Length - 1, Array.IndexOf(Levels, level))
            Return New LineupResponse With {
                .Result = EBSData.NewResult(Of Result)(ResultReturnCode.Success, lineup.@Name),
                .SingleLineup = New SingleLineup With {.LineupID = CInt(lineup.@Id), .LineupName = lineup.@Name,
                    .LineupChannels = lineup.<Channel>.Where(Function(c) Array.IndexOf(Levels, c.@Level) <= upTo).Select(Function(c) New SingleChannel With {.ChannelName = c.@Name, .ChannelNumber = CInt(c.@Number), .ServiceLevel = c.@Level}).ToArray()}}
        End Function
    End Class
End Namespace
