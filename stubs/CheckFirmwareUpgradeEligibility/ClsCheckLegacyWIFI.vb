''' <summary>
''' Stand-in for the outside class CheckFirmwareUpgradeEligibility.ClsCheckLegacyWIFI (firmware
''' upgrade eligibility of legacy WiFi gateways), which is not in the code. Only the members
''' SupportProvider calls: the customer is named by account number and its zip code, or by
''' phone number and its zip code; the device by its MAC address. The device is eligible when its
''' MAC address belongs to one of the legacy WiFi gateway makers below (small sample data).
''' </summary>
Public Class ClsCheckLegacyWIFI

    Private Shared ReadOnly LegacyWifiPrefixes As String() = {"0015D1", "001DCE", "002374", "0024D1", "00262D"}

    Public Property AccountNumber As String
    Public Property MacAddress As String
    Public Property PhoneNumber As String
    Public Property ZipCodeAccount As String
    Public Property ZipCodePhone As String

    Public Function checkEligibilityStatus(ByVal request As ClsCheckLegacyWIFI) As String
        Dim mac As String = UCase(Replace(Replace(Replace(request.MacAddress & "", ":", ""), "-", ""), ".", ""))
        If Not System.Text.RegularExpressions.Regex.IsMatch(mac, "^[0-9A-F]{12}$") Then
            Return "Invalid MAC Address"
        End If
        Dim byAccount As Boolean = IsDigits(request.AccountNumber, 1, 16) AndAlso IsDigits(request.ZipCodeAccount, 5, 5)
        Dim byPhone As Boolean = IsDigits(System.Text.RegularExpressions.Regex.Replace(request.PhoneNumber & "", "[^0-9]", ""), 10, 10) AndAlso IsDigits(request.ZipCodePhone, 5, 5)
        If Not byAccount AndAlso Not byPhone Then
            Return "Invalid Account"
        End If
        If Array.IndexOf(LegacyWifiPrefixes, mac.Substring(0, 6)) >= 0 Then
            Return "Eligible"
        End If
        Return "Not Eligible"
    End Function

    Private Shared Function IsDigits(ByVal value As String, ByVal minLength As Integer, ByVal maxLength As Integer) As Boolean
        Return System.Text.RegularExpressions.Regex.IsMatch(Trim(value & ""), "^[0-9]{" & minLength & "," & maxLength & "}$")
    End Function

End Class
