''' <summary>
''' Stand-in for the data behind the EBS outside services (CSG and ICOMS billing, channel lineup,
''' serviceability, location, LERG, third-party verification, customer and data services) that
''' EBSServicesProvider calls. Accounts, lineups, LERG blocks and orders come from
''' App_Data/ebs.xml; custom fields written through the customer service are kept in memory while
''' the application runs. Each proxy of EBSServicesProvider has its own Result type with the same member names, so
''' results are filled late bound.
''' </summary>
Namespace EBS

    Public Module EBSData

        Public ReadOnly CustomFields As New Dictionary(Of String, Dictionary(Of String, String))

        Public Function Data() As XElement
            Return XElement.Load(System.Web.Hosting.HostingEnvironment.MapPath("~/App_Data/ebs.xml"))
        End Function

        Public Function Account(ByVal id As String) As XElement
            Return Data().<Account>.FirstOrDefault(Function(a) a.@Id = id)
        End Function

        Public Function AccountBy(ByVal attribute As String, ByVal value As String) As XElement
            Return Data().<Account>.FirstOrDefault(Function(a) Not String.IsNullOrEmpty(value) AndAlso String.Equals(a.Attribute(attribute)?.Value, value, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>A proxy's Result with the code, a description and, for a failure, the exception message the provider reports.</summary>
        Public Function NewResult(Of T As New)(ByVal code As Object, ByVal description As String) As T
            Dim r As Object = New T
            r.ReturnCode = code
            r.Description = description
            r.DateTime = Date.Now
            r.Source = "EBS stand-in"
            If CInt(code) <> 0 Then
                Dim info As Object = Activator.CreateInstance(r.GetType().GetProperty("ExceptionInfo").PropertyType)
                info.Message = description
                r.ExceptionInfo = info
            End If
            Return r
        End Function

        ''' <summary>The reason a card is declined (expired by its MMYY or MM/YYYY date, or a whole date, or not passing the Luhn check), or Nothing.</summary>
        Public Function CardDeclined(ByVal number As String, ByVal expiration As String) As String
            Dim digits As String = New String((If(number, "")).Where(AddressOf Char.IsDigit).ToArray())
            Dim sum As Integer = 0
            For i As Integer = 0 To digits.Length - 1
                Dim d As Integer = AscW(digits(digits.Length - 1 - i)) - 48
                If i Mod 2 = 1 Then d = If(d * 2 > 9, d * 2 - 9, d * 2)
                sum += d
            Next
            If digits.Length < 12 OrElse sum Mod 10 <> 0 Then Return "Declined: invalid card number"
            Dim given As Date
            If Date.TryParse(expiration, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, given) Then expiration = given.ToString("MMyyyy")
            Dim e As String = New String((If(expiration, "")).Where(AddressOf Char.IsDigit).ToArray())
            If e.Length <> 4 AndAlso e.Length <> 6 Then Return "Declined: invalid expiration date"
            Dim year As Integer = If(e.Length = 4, 2000 + CInt(e.Substring(2)), CInt(e.Substring(2)))
            If New Date(year, CInt(e.Substring(0, 2)), 1).AddMonths(1) <= Date.Today Then Return "Declined: card expired"
            Return Nothing
        End Function

        ''' <summary>The reason a bank payment is declined (a routing number that fails the ABA check digit), or Nothing.</summary>
        Public Function RoutingDeclined(ByVal routing As String) As String
            If routing Is Nothing OrElse routing.Length <> 9 OrElse Not routing.All(AddressOf Char.IsDigit) Then Return "Declined: invalid routing number"
            Dim w As Integer() = {3, 7, 1, 3, 7, 1, 3, 7, 1}
            If Enumerable.Range(0, 9).Sum(Function(i) (AscW(routing(i)) - 48) * w(i)) Mod 10 <> 0 Then Return "Declined: invalid routing number"
            Return Nothing
        End Function

    End Module
End Namespace
