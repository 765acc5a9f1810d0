Imports System.Runtime.Remoting.Channels
Imports System.Runtime.Remoting.Channels.Http

''' <summary>
''' Reaches the running gateway as the web site does: the HTTP channel with the binary formatter
''' and Activator.GetObject on the provider's .rem URL. Linked into each VB test project, with DraviVio.WebSite.Library's
''' ResponseClosingSink.
''' </summary>
Public NotInheritable Class Gateway
    Public Const Url As String = "http://127.0.0.1:8081/"
    Public Const Db As String = "Server=127.0.0.1;Port=3307;User ID=root;Password=;Allow User Variables=true"
    Public Const MailFolder As String = "/tmp/backend/mail"
    Private Shared ReadOnly RegistrationLock As New Object

    Public Shared Function Provider(Of T)(ByVal name As String) As T
        SyncLock RegistrationLock
            If ChannelServices.GetChannel("http") Is Nothing Then
                Dim props As New Hashtable From {{"name", "http"}}
                Dim formatter As New BinaryClientFormatterSinkProvider() With {.Next = New ResponseClosingSink()}
                ChannelServices.RegisterChannel(New HttpChannel(props, formatter, New BinaryServerFormatterSinkProvider()), False)
            End If
        End SyncLock
        Return CType(Activator.GetObject(GetType(T), Url & name & ".rem"), T)
    End Function
End Class
