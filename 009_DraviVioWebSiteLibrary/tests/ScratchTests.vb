Imports Xunit
Public Class ScratchTests
    <Fact>
    Public Sub Scratch()
        Throw New Exception("OUT>" & CStr(Site.Run("Traced", Environment.GetEnvironmentVariable("JOB"), Environment.GetEnvironmentVariable("ARGS"))) & "<OUT")
    End Sub
    Public Shared Function Traced(ByVal job As String, ByVal args As String) As String
        Dim a() As Object = args.Split(","c).Select(Function(x) If(x.StartsWith("~"), CObj(CInt(x.Substring(1))), CObj(x.Replace("#", Guid.NewGuid.ToString("N").Substring(0, 8))))).ToArray()
        Try
            Return CStr(If(GetType(AccountJobs).GetMethod(job), GetType(ScratchTests).GetMethod(job)).Invoke(Nothing, a))
        Catch ex As Exception
            Return ex.ToString()
        End Try
    End Function
    Public Shared Function Phone(ByVal p As String) As String
        Dim am As AccountManager = AccountManager.Instance()
        Dim r As Boolean = am.LocalizeByPhone(p)
        Return r & " " & am.GetAccount().Address.Street1 & "/" & am.GetAccount().Address.Street2 & "/" & String.Join(",", am.GetAccount().AvailableServices) & "/" & am.GetAddresses()?.Count
    End Function
    Public Shared Function Culture(ByVal x As String) As String
        Return CStr(Today.AddYears(2)) & " " & Globalization.CultureInfo.CurrentCulture.Name
    End Function
End Class
