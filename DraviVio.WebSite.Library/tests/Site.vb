Imports System.IO
Imports System.Net
Imports System.Web
Imports System.Web.Hosting
Imports System.Web.SessionState

''' <summary>
''' The WebSite application as the tests reach it: HTTP requests to the running site, and the
''' site itself (its Web.config, Global and bin, copied to a temporary folder) hosted in-process,
''' where a Shared method of the tests runs in a request context with a session, as a page's code
''' does.
''' </summary>
Public Class Site
    Inherits MarshalByRefObject

    Public Const Url As String = "http://127.0.0.1:8082/"
    Private Shared _host As Site
    Private Shared _started As Boolean

    ''' <summary>Status, headers and body of a GET to the running site, redirects not followed.</summary>
    Public Shared Function [Get](ByVal path As String) As HttpWebResponse
        Dim request As HttpWebRequest = CType(WebRequest.Create(Url & path), HttpWebRequest)
        request.AllowAutoRedirect = False
        Try
            Return CType(request.GetResponse(), HttpWebResponse)
        Catch ex As WebException When ex.Response IsNot Nothing
            Return CType(ex.Response, HttpWebResponse)
        End Try
    End Function

    Public Shared Function Body(ByVal response As HttpWebResponse) As Byte()
        Using stream As Stream = response.GetResponseStream(), buffer As New MemoryStream
            stream.CopyTo(buffer)
            Return buffer.ToArray()
        End Using
    End Function

    ''' <summary>Runs the Shared function named (of a jobs module) inside the hosted site.</summary>
    Public Shared Function Run(ByVal job As String, ParamArray args() As Object) As Object
        SyncLock GetType(Site)
        If _host Is Nothing Then
            Dim website As String = AppDomain.CurrentDomain.BaseDirectory
            Do Until File.Exists(Path.Combine(website, "website", "Web.config"))
                website = Path.GetDirectoryName(website.TrimEnd(Path.DirectorySeparatorChar))
            Loop
            website = Path.Combine(website, "website")
            Dim copy As String = Path.Combine(Path.GetTempPath(), "website-tests")
            If Directory.Exists(copy) Then Directory.Delete(copy, True)
            For Each f As String In Directory.GetFiles(website, "*", SearchOption.AllDirectories)
                If f.Contains(Path.DirectorySeparatorChar & "obj" & Path.DirectorySeparatorChar) Then Continue For
                Dim target As String = Path.Combine(copy, f.Substring(website.Length + 1))
                Directory.CreateDirectory(Path.GetDirectoryName(target))
                File.Copy(f, target)
            Next
            File.Copy(GetType(Site).Assembly.Location, Path.Combine(copy, "bin", Path.GetFileName(GetType(Site).Assembly.Location)), True)
            ' Mono's System.Messaging (the error queue) works over RabbitMQ.
            Environment.SetEnvironmentVariable("MONO_MESSAGING_PROVIDER", "Mono.Messaging.RabbitMQ.RabbitMQMessagingProvider,Mono.Messaging.RabbitMQ")
            ' The copy is not watched for changes (each watch takes one of the few inotify instances).
            Environment.SetEnvironmentVariable("MONO_MANAGED_WATCHER", "disabled")
            _host = CType(ApplicationHost.CreateApplicationHost(GetType(Site), "/", copy), Site)
        End If
        End SyncLock
        Return _host.Invoke(job, args)
    End Function

    Public Function Invoke(ByVal job As String, ByVal args() As Object) As Object
        ' The first request starts the application (Global.Application_Start).
        If Not _started Then HttpRuntime.ProcessRequest(New SimpleWorkerRequest("", "", New StringWriter))
        _started = True
        Dim context As New HttpContext(New SimpleWorkerRequest("Default.aspx", "", New StringWriter))
        SessionStateUtility.AddHttpSessionStateToContext(context, New HttpSessionStateContainer(Guid.NewGuid.ToString("N"),
            New SessionStateItemCollection, New HttpStaticObjectsCollection, 20, True, HttpCookieMode.UseCookies, SessionStateMode.InProc, False))
        HttpContext.Current = context
        ' As the request pipeline does for a page: the culture of the site's globalization settings.
        Dim globalization As Configuration.GlobalizationSection = CType(Configuration.WebConfigurationManager.GetSection("system.web/globalization"), Configuration.GlobalizationSection)
        Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(globalization.Culture)
        Try
            ' The jobs are the Shared functions of the test modules (Jobs, AccountJobs, ...).
            Return GetType(Jobs).Assembly.GetTypes().Select(Function(t) t.GetMethod(job)).First(Function(m) m IsNot Nothing AndAlso m.IsStatic).Invoke(Nothing, args)
        Catch ex As Reflection.TargetInvocationException
            Throw New Exception(ex.InnerException.GetType.Name & ": " & ex.InnerException.Message)
        Finally
            HttpContext.Current = Nothing
        End Try
    End Function

End Class
