Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Web.Services.Description
Imports System.Xml.Serialization
Imports RalmeTec.WSG2B

''' <summary>
''' Stand-in for the outside offers-and-orders service (G2BV41, version 4.1) that RalmeTec calls
''' through its WSG2B proxy: QueryOffers, QueryOffersResubmit, Authenticate, SubmitOrder, CancelOrder
''' and ScheduleInstall, with that proxy's own types, namespace and SOAP actions. Offers come from
''' App_Data/offers.xml by the zip code of the address; queries and orders are kept in memory while the
''' application runs, and every later call works on what the earlier ones stored.
''' </summary>
Namespace G2B

    <WebService([Namespace]:=G2BV41Service.Ns), WebServiceBinding(Name:="G2BV41Soap", [Namespace]:=G2BV41Service.Ns)>
    Public Class G2BV41Service
        Inherits WebService

        Public Const Ns As String = "http://www.go2broadband.com/V4.1"

        Private Class Query
            Public Zip As String
            Public AddressID As String
            Public Offers As MSOOffersResponseType
        End Class

        Private Class Order
            Public TrackingID As Integer
            Public OfferID As String
            Public Windows As List(Of InstallWindowType)
            Public Cancelled As Boolean
        End Class

        Private Shared ReadOnly Queries As New Dictionary(Of Integer, Query)
        Private Shared ReadOnly Orders As New Dictionary(Of String, Order)
        Private Shared LastID As Integer = 1000
        Private Shared ReadOnly CatalogReader As New XmlSerializer(GetType(MSOOffersResponseType), New XmlRootAttribute("Catalog") With {.Namespace = Ns})

        Private Shared Function NextID() As Integer
            Return Threading.Interlocked.Increment(LastID)
        End Function

        Private Shared Function Data() As XElement
            Return XElement.Load(System.Web.Hosting.HostingEnvironment.MapPath("~/App_Data/offers.xml"))
        End Function

        Private Shared Function NewResult(ByVal code As Integer, ByVal value As String) As Result
            Return New Result With {.Code = code, .Value = value}
        End Function

        ''' <summary>The offers the zip code gets (Nothing when it gets none), with the MSO's discounts and verification fields; the area's MSO, when given, names the MSO.</summary>
        Private Shared Function OffersFor(ByVal zip As String) As MSOOffersResponseType
            Dim catalog As XElement = Data()
            Dim area As XElement = catalog.Elements(XName.Get("Area", Ns)).FirstOrDefault(Function(a) a.@Zip = zip)
            If area Is Nothing Then Return Nothing
            Dim all As MSOOffersResponseType = CType(CatalogReader.Deserialize(catalog.CreateReader()), MSOOffersResponseType)
            Dim ids As String() = area.@Offers.Split(" "c)
            all.Items = all.Items.Where(Function(o) ids.Contains(o.OfferID)).ToArray()
            all.Name = If(area.@MSO, all.Name)
            Return all
        End Function

        Private Shared Function Find(ByVal trackingID As Integer) As Query
            SyncLock Queries
                Dim q As Query = Nothing
                Queries.TryGetValue(trackingID, q)
                Return q
            End SyncLock
        End Function

        <WebMethod(), SoapDocumentMethod(Ns & "/QueryOffers", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function QueryOffers(<XmlElement("QueryOffers", [Namespace]:=Ns)> ByVal request As QueryOffers) As <XmlElement("QueryOffersResponse", [Namespace]:=Ns)> QueryOffersResponse
            Dim response As New QueryOffersResponse With {.TrackingID = NextID()}
            Dim address As UnparsedUSAddressType = If(request.Address, New UnparsedUSAddressType)
            response.Address = New ParsedUSAddressType With {.PrimName = address.AddressLine, .SecRange = address.Suite, .City = address.City, .State = address.State, .Zip = address.Zip, .Zip4 = address.Zip4}
            Dim offers As MSOOffersResponseType = OffersFor(address.Zip)
            If offers Is Nothing Then
                response.QueryOffersResult = NewResult(0, "SUCCESS")
                response.MSOOffersResponse = {New MSOOffersResponseType With {.Name = "Rennotor", .MSOOffersResult = NewResult(18001, "No services are offered at zip code " & address.Zip)}}
                Return response
            End If
            offers.AddressID = CStr(NextID())
            offers.MSOOffersResult = NewResult(0, "SUCCESS")
            SyncLock Queries
                Queries(response.TrackingID) = New Query With {.Zip = address.Zip, .AddressID = offers.AddressID, .Offers = offers}
            End SyncLock
            response.QueryOffersResult = NewResult(0, "SUCCESS")
            response.MSOOffersResponse = {offers}
            Return response
        End Function

        <WebMethod(), SoapDocumentMethod(Ns & "/QueryOffersResubmit", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function QueryOffersResubmit(<XmlElement("QueryOffersResubmit", [Namespace]:=Ns)> ByVal request As QueryOffersResubmit) As <XmlElement("QueryOffersResubmitResponse", [Namespace]:=Ns)> QueryOffersResubmitResponse
            Dim response As New QueryOffersResubmitResponse With {.TrackingID = request.TrackingID, .MSOID = request.MSOID}
            Dim q As Query = Find(request.TrackingID)
            If q Is Nothing OrElse q.Offers.MSOID <> request.MSOID Then
                response.QueryOffersResubmitResult = NewResult(18002, "No earlier query with tracking ID " & request.TrackingID & " for this MSO")
                Return response
            End If
            response.AddressID = q.AddressID
            With q.Offers
                response.Items = .Items
                response.Discount = .Discount
                response.Subscriber = .Subscriber
                response.Name = .Name
                response.URL = .URL
                response.Phone = .Phone
                response.Language = .Language
            End With
            response.QueryOffersResubmitResult = NewResult(0, "SUCCESS")
            Return response
        End Function

        <WebMethod(), SoapDocumentMethod(Ns & "/Authenticate", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function Authenticate(<XmlElement("Authenticate", [Namespace]:=Ns)> ByVal request As Authenticate) As <XmlElement("AuthenticateResponse", [Namespace]:=Ns)> AuthenticateResponse
            Dim response As New AuthenticateResponse With {.TrackingID = request.TrackingID, .MSOID = request.MSOID}
            Dim q As Query = Find(request.TrackingID)
            If q Is Nothing Then
                response.AuthenticateResult = NewResult(18002, "No earlier query with tracking ID " & request.TrackingID)
                Return response
            End If
            Dim definition As AuthFieldDefinitionType = If(request.NewCustomer, q.Offers.CustomerAuthFieldDefinition.NewCustomer, q.Offers.CustomerAuthFieldDefinition.ExistingCustomer)(0)
            Dim given As New Dictionary(Of StandardAuthFieldEnum, Boolean) From {
                {StandardAuthFieldEnum.FirstName, Not String.IsNullOrEmpty(request.FirstName)},
                {StandardAuthFieldEnum.LastName, Not String.IsNullOrEmpty(request.LastName)},
                {StandardAuthFieldEnum.ServiceAddress, request.ServiceAddress IsNot Nothing},
                {StandardAuthFieldEnum.ServiceAddressPhone, Not String.IsNullOrEmpty(request.ServiceAddressPhone)},
                {StandardAuthFieldEnum.CreditCard, request.CreditCard IsNot Nothing},
                {StandardAuthFieldEnum.DateOfBirth, request.DateOfBirthSpecified},
                {StandardAuthFieldEnum.DriversLicense, Not String.IsNullOrEmpty(request.DriversLicense)},
                {StandardAuthFieldEnum.DriversLicenseState, Not String.IsNullOrEmpty(request.DriversLicenseState)},
                {StandardAuthFieldEnum.SSN, Not String.IsNullOrEmpty(request.SocialSecurityNumber)},
                {StandardAuthFieldEnum.SSN4, Not String.IsNullOrEmpty(request.SSN4) OrElse Not String.IsNullOrEmpty(request.SocialSecurityNumber)}}
            Dim missing As New List(Of String)
            For Each field As StandardAuthFieldEnum In If(definition.StandardAuthField, {})
                If Not given(field) Then missing.Add(field.ToString())
            Next
            For Each field As AuthFieldType In If(definition.CustomAuthField, {})
                If Not If(request.AuthFieldInput, {}).Any(Function(i) i.AuthFieldID = field.AuthFieldID AndAlso Not String.IsNullOrEmpty(i.Value) AndAlso i.Value.Length <= field.MaxLen) Then missing.Add(field.Name)
            Next
            response.AuthenticateResult = If(missing.Count = 0, NewResult(0, "SUCCESS"), NewResult(18020, "Missing or invalid verification fields: " & String.Join(", ", missing)))
            Return response
        End Function

        <WebMethod(), SoapDocumentMethod(Ns & "/SubmitOrder", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function SubmitOrder(<XmlElement("SubmitOrder", [Namespace]:=Ns)> ByVal request As SubmitOrder) As <XmlElement("SubmitOrderResponse", [Namespace]:=Ns)> SubmitOrderResponse
            Dim response As New SubmitOrderResponse With {.TrackingID = request.TrackingID, .MSOID = request.MSOID, .AddressID = request.AddressID}
            Dim q As Query = Find(request.TrackingID)
            If q Is Nothing Then
                response.SubmitOrderResult = NewResult(18002, "No earlier query with tracking ID " & request.TrackingID)
                Return response
            End If
            Dim ordered As OfferOrderType() = If(request.OfferOrder, {})
            Dim unknown As OfferOrderType = ordered.FirstOrDefault(Function(o) Not q.Offers.Items.Any(Function(i) i.OfferID = o.OfferID))
            If ordered.Length = 0 OrElse unknown IsNot Nothing Then
                response.SubmitOrderResult = NewResult(18010, "Offer " & If(unknown Is Nothing, "", unknown.OfferID) & " is not offered at this address")
                Return response
            End If
            If String.IsNullOrEmpty(request.FirstName) OrElse String.IsNullOrEmpty(request.LastName) Then
                response.SubmitOrderResult = NewResult(18011, "The customer's first and last name are required")
                Return response
            End If
            Dim windows As IEnumerable(Of XElement) = Data().Elements(XName.Get("InstallWindow", Ns))
            Dim confirmations As New List(Of ConfirmationType)
            ' One install calendar for the order: a date and time has one window ID in every offer's list.
            Dim windowIDs As New Dictionary(Of String, String)
            For Each o As OfferOrderType In ordered
                Dim order As New Order With {.TrackingID = request.TrackingID, .OfferID = o.OfferID, .Windows = New List(Of InstallWindowType)}
                For d As Integer = 1 To 3
                    For Each w As XElement In windows
                        Dim day As String = Date.Today.AddDays(d).ToString("yyyy-MM-dd")
                        If Not windowIDs.ContainsKey(day & w.@StartTime) Then windowIDs(day & w.@StartTime) = CStr(NextID())
                        order.Windows.Add(New InstallWindowType With {.InstallWindowID = windowIDs(day & w.@StartTime), .Date = day, .StartTime = w.@StartTime, .EndTime = w.@EndTime})
                    Next
                Next
                Dim confirmationID As String = "OC" & NextID()
                SyncLock Orders
                    Orders(confirmationID) = order
                End SyncLock
                confirmations.Add(New ConfirmationType With {.OfferID = o.OfferID, .OrderConfirmationID = confirmationID, .ServiceLineID = o.OfferID, .InstallWindow = order.Windows.ToArray(),
                                                             .FollowUpMessage = "Thank you, " & request.FirstName & ". Please choose an install window."})
            Next
            response.Confirmation = confirmations.ToArray()
            response.SubmitOrderResult = NewResult(0, "SUCCESS")
            Return response
        End Function

        Private Shared Function FindOrder(ByVal confirmationID As String) As Order
            SyncLock Orders
                Dim o As Order = Nothing
                If confirmationID IsNot Nothing Then Orders.TryGetValue(confirmationID, o)
                Return o
            End SyncLock
        End Function

        <WebMethod(), SoapDocumentMethod(Ns & "/ScheduleInstall", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function ScheduleInstall(<XmlElement("ScheduleInstall", [Namespace]:=Ns)> ByVal request As ScheduleInstall) As <XmlElement("ScheduleInstallResponse", [Namespace]:=Ns)> ScheduleInstallResponse
            Dim response As New ScheduleInstallResponse With {.TrackingID = request.TrackingID, .MSOID = request.MSOID, .AddressID = request.AddressID}
            Dim confirmations As New List(Of InstallWindowConfirmationType)
            For Each o As OfferOrderInstallType In If(request.OfferOrder, {})
                Dim order As Order = FindOrder(o.OrderConfirmationID)
                If order Is Nothing OrElse order.Cancelled OrElse order.OfferID <> o.OfferID Then
                    response.ScheduleInstallResult = NewResult(18030, "No open order " & o.OrderConfirmationID & " for offer " & o.OfferID)
                    Return response
                End If
                Dim windowID As String = Nothing, note As String = Nothing
                For i As Integer = 0 To If(o.Items, {}).Length - 1
                    If o.ItemsElementName(i) = ItemsChoiceType.InstallWindowID Then windowID = o.Items(i) Else note = o.Items(i)
                Next
                Dim window As InstallWindowType = order.Windows.FirstOrDefault(Function(w) w.InstallWindowID = windowID)
                If window Is Nothing AndAlso note Is Nothing Then
                    response.ScheduleInstallResult = NewResult(18031, "Install window " & windowID & " is not offered for order " & o.OrderConfirmationID)
                    Return response
                End If
                confirmations.Add(New InstallWindowConfirmationType With {.OfferID = o.OfferID, .InstallConfirmationID = "IC" & NextID(), .InstallWindowID = windowID, .ServiceLineID = o.OfferID,
                                  .FollowUpMessage = If(window Is Nothing, "We will call you to arrange the install: " & note, "Install on " & window.Date & " between " & window.StartTime & " and " & window.EndTime)})
            Next
            response.InstallWindowConfirmation = confirmations.ToArray()
            response.ScheduleInstallResult = NewResult(0, "SUCCESS")
            Return response
        End Function

        <WebMethod(), SoapDocumentMethod(Ns & "/CancelOrder", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function CancelOrder(<XmlElement("CancelOrder", [Namespace]:=Ns)> ByVal request As CancelOrder) As <XmlElement("CancelOrderResponse", [Namespace]:=Ns)> CancelOrderResponse
            Dim response As New CancelOrderResponse With {.TrackingID = request.TrackingID, .MSOID = request.MSOID, .AddressID = request.AddressID}
            Dim order As Order = FindOrder(request.OrderConfirmationID)
            If order Is Nothing OrElse order.Cancelled Then
                response.CancelOrderResult = NewResult(18040, "No open order " & request.OrderConfirmationID)
                Return response
            End If
            order.Cancelled = True
            response.CancelOrderConfirmation = New CancelOrderConfirmationType With {.CancelOrderConfirmationID = "CC" & NextID(), .FollowUpMessage = "Order " & request.OrderConfirmationID & " cancelled (" & request.ReasonCode.ToString() & ")"}
            response.CancelOrderResult = NewResult(0, "SUCCESS")
            Return response
        End Function

    End Class

End Namespace
