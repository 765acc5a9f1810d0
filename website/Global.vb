Imports System.Configuration
Imports System.Web

''' <summary>
''' The web site's start: 009's managers and handlers read their settings from Application state.
''' </summary>
Public Class [Global]
    Inherits HttpApplication

    Sub Application_Start(ByVal sender As Object, ByVal e As EventArgs)
        For Each key As String In ConfigurationManager.AppSettings.AllKeys
            Application(key) = ConfigurationManager.AppSettings(key)
        Next
        Application("Receivers") = ConfigurationManager.GetSection("Receivers")
        DraviVio.WebSite.Library.Common.RegisterChannels()
    End Sub
End Class
