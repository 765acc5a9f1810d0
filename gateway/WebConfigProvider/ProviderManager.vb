Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports DraviVio.CommonEntities.Library

''' <summary>
''' Data-access side of IWebConfigProvider: the settings (ID, key, XML data) kept for a request
''' location, read with ADMIN.GET_WEBCONFIG_SETTINGS. Failures are rethrown to the caller.
''' </summary>
Public Class ProviderManager

    Inherits IWebConfigProvider

    ''' <summary>
    ''' Database handle created once per instance by the constructor; each GetWebConfigSettings call
    ''' builds its own command from it.
    ''' </summary>
    Private _db As Database

    Public Sub New()
        _db = DatabaseFactory.CreateDatabase("Rennotor.Website.WS.CommerceEngineConnectionString")
    End Sub

    Public Overrides Function GetWebConfigSettings(ByVal RequestLocation As String) As IProviderResults
        Dim cmd As DbCommand
        Dim dr As IDataReader
        Dim response As New EntityWebConfig.GetWebConfigSettingsResponse

        Try
            cmd = _db.GetStoredProcCommand("ADMIN.GET_WEBCONFIG_SETTINGS")
            _db.AddInParameter(cmd, "@RequestLocation", DbType.String, RequestLocation)
            dr = _db.ExecuteReader(cmd)
            ' The collection and its list are created before the first Read, so a location with no
            ' settings gives an empty list, not Nothing.
            response.BLWebConfigSettingsCollection = New EntityWebConfig.WebConfigSettingsCollection
            response.BLWebConfigSettingsCollection.WebConfigSetting = New List(Of EntityWebConfig.WebConfigSetting)
            Do While dr.Read()
                Dim setting As New EntityWebConfig.WebConfigSetting
                setting.ID = CStr(dr("ID"))
                setting.key = CStr(dr("KEY"))
                ' CStr throws InvalidCastException on a DBNull column, so one row with a null ID,
                ' KEY or XMLDATA fails the whole call.
                setting.XMLData = CStr(dr("XMLDATA"))
                response.BLWebConfigSettingsCollection.WebConfigSetting.Add(setting)
            Loop
            dr.Close()
            Return response
        Catch ex As Exception
            Throw ex
        Finally
            ' dr stays Nothing when the command fails before ExecuteReader returns, hence the
            ' check; Dispose also covers the path where Read or CStr throws before Close runs.
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try
    End Function

End Class
