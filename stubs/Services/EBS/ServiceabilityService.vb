Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Web.Services.Description
Imports System.Xml.Serialization
Imports EBSServicesProvider.WSGetServiceability

''' <summary>
''' Stand-in for the serviceability service (ServiceabilityService) that EBSServicesProvider
''' calls through its WSGetServiceability proxy, with that proxy's types, namespace and SOAP action.
''' The location is the account or telephone number's address, or the address asked about; video
''' is available where a lineup of App_Data/ebs.xml serves the zip, data and telephony as that zip
''' says; the accounts living at the address are its residents (their city, state and billing system are the location's).
''' </summary>
Namespace EBS

    <WebService([Namespace]:=ServiceabilityService.Ns), WebServiceBinding(Name:="ServiceabilityService", [Namespace]:=ServiceabilityService.Ns)>
    Public Class ServiceabilityService
        Inherits WebService

        Public Const Ns As String = "http://cableco.example/enterprise/serviceability"

        <WebMethod(), SoapDocumentMethod(Ns & ":getServiceabilityIn", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function GetServiceability(<XmlElement([Namespace]:=Ns)> ByVal GetServiceabilityRequest As GetServiceabilityRequest) As <XmlElement("GetServiceabilityResponse", [Namespace]:=Ns)> GetServiceabilityResponse
            Dim c As ServiceabilityCriteria = GetServiceabilityRequest.Criteria
            Dim line1 As String, zip As String, zip4 As String = Nothing
            If c.ItemElementName = ItemChoiceType.Address Then
                Dim address As ServiceabilityCriteriaAddress = c.Item
                line1 = address.AddressLine1 : zip = address.ZipCode : zip4 = address.ZipCode4
            Else
                Dim a As XElement = If(c.ItemElementName = ItemChoiceType.AccountNumber,
                    EBSData.Data().<Account>.FirstOrDefault(Function(x) Number(x) = CStr(c.Item) OrElse (x.@System = "ICOMS" AndAlso CStr(c.Item).StartsWith(Number(x)))),
                    EBSData.AccountBy("Phone", CStr(c.Item)))
                If a Is Nothing Then Return New GetServiceabilityResponse With {.Result = EBSData.NewResult(Of Result)(ResultReturnCode.NoDataFound, "No location for " & CStr(c.Item))}
                line1 = a.@Line1 : zip = a.@Zip : zip4 = a.@Zip4
            End If
            Dim lineup As XElement = EBSData.Data().<Lineup>.FirstOrDefault(Function(l) l.<Zip>.Any(Function(x) x.@Code = zip))
            If lineup Is Nothing Then Return New GetServiceabilityResponse With {.Result = EBSData.NewResult(Of Result)(ResultReturnCode.NoDataFound, "Zip " & zip & " is outside the service area.")}
            Dim z As XElement = lineup.<Zip>.First(Function(x) x.@Code = zip)
            Dim residents = EBSData.Data().<Account>.Where(Function(a) a.@Zip = zip AndAlso String.Equals(a.@Line1, line1, StringComparison.OrdinalIgnoreCase))
            Return New GetServiceabilityResponse With {.Result = EBSData.NewResult(Of Result)(ResultReturnCode.Success, lineup.@Name),
                .ServiceabilityResult = {New GetServiceabilityResponseServiceabilityResult With {
                    .LocationAvailableServices = New GetServiceabilityResponseServiceabilityResultLocationAvailableServices With {.AddressLine1 = line1, .ZipCode = zip, .ZipCode4 = zip4,
                        .City = residents.FirstOrDefault()?.@City, .State = residents.FirstOrDefault()?.@State,
                        .FTA = lineup.@Fta, .Sys = lineup.@SystemCode, .BillingSystem = lineup.@SystemCode, .BillingProvider = If(residents.FirstOrDefault()?.@System, "CSG"), .Status = "Serviceable",
                        .Service = {New GetServiceabilityResponseServiceabilityResultLocationAvailableServicesService With {.Description = "Basic", .Available = True},
                                    New GetServiceabilityResponseServiceabilityResultLocationAvailableServicesService With {.Description = "HSD", .Available = CBool(z.@Data)},
                                    New GetServiceabilityResponseServiceabilityResultLocationAvailableServicesService With {.Description = "Telephony", .Available = CBool(z.@Telephony)}}},
                    .LocationResidentServices = residents.Select(Function(a) New GetServiceabilityResponseServiceabilityResultLocationResidentServices With {
                        .AccountNumber = Number(a), .FirstName = a.@First, .LastName = a.@Last, .TelephoneNumber = a.@Phone}).ToArray()}}}
        End Function

        ''' <summary>The account number the location knows: an ICOMS account's is its site code followed by its ICOMS number (longer numbers add bill and customer type codes).</summary>
        Private Shared Function Number(ByVal a As XElement) As String
            Return If(a.@System = "ICOMS", a.@Site.Replace("Site", "") & a.@Id, a.@Id)
        End Function
    End Class
End Namespace
