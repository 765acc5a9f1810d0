Imports System.Configuration
Imports System.Web

''' <summary>
''' The gateway's start: the providers read their settings from Application state, and the error
''' mapping provider reads its code map from there too.
''' </summary>
Public Class [Global]
    Inherits HttpApplication

    Sub Application_Start(ByVal sender As Object, ByVal e As EventArgs)
        For Each key As String In ConfigurationManager.AppSettings.AllKeys
            Application(key) = ConfigurationManager.AppSettings(key)
        Next
        Call New ErrorMappingProvider.ProviderManager().UpdateErrorMappingCollection()
    End Sub
End Class
